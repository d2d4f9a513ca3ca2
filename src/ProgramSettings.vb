' Keeps the program's settings as name/value text rows in one DataTable inside a DataSet, and
' exposes each setting as a typed property. A new instance either builds the default rows in
' memory or loads them from an XML file. When loading, it first creates and saves a default file
' if none exists, and it rebuilds that file if it does not hold exactly the expected table. Most
' properties go through SetupDataParameter, which reads with GetDataSetValue and writes with
' SetDataSetValue, converting between the stored text and a Boolean, enum, Color or TimeSpan.
' Changes stay in memory until Save writes dsSettings out, and most setters raise SettingsChanged
' so listeners can refresh.
Option Explicit On
Imports System.Data
Imports System.Data.OleDb
Imports System.IO

Public Class ProgramSettings

    ''' <summary>
    ''' Builds the default settings in memory only; no file is read or written here, so nothing
    ''' persists unless Save is later called with a path.
    ''' </summary>
    Public Sub New()

        Dim _err As String = ""

        Try

            ' With a DataSet and a String argument this resolves to the in-memory CreateSettings
            ' overload, which assigns dsSettings through its ByRef parameter.
            If (Not CreateSettings(dsSettings, _err)) Then Throw New ApplicationException(_err)

        Catch ex As Exception
            MsgBox("Error loading settings.  Program will terminate." & vbNewLine & vbNewLine & ex.ToString, MsgBoxStyle.Critical, "FATAL STARTUP ERROR!")
        End Try
    End Sub

    ''' <summary>
    ''' Loads settings from _file through LoadSettings, which creates the folder and a default file
    ''' first when they are missing.
    ''' </summary>
    Public Sub New(ByVal _file As String)

        Dim _err As String = ""
        Try

            ' dsSettings is passed ByRef, so LoadSettings fills the field directly, including when
            ' it rebuilds the defaults.
            If (Not LoadSettings(_file, dsSettings, _err)) Then
                Throw New ApplicationException(_err)
            End If

        Catch ex As Exception
            ' Errors are shown to the user rather than rethrown, and then the program ends.
            MsgBox("Error loading settings.  Program will terminate." & vbNewLine & vbNewLine & ex.ToString, MsgBoxStyle.Critical, "FATAL STARTUP ERROR!")
            End
        End Try


    End Sub

    ''' <summary>
    ''' Name of the single settings table; LoadSettings also compares it with what a loaded file
    ''' reports, to decide whether the file is usable.
    ''' </summary>
    Private Const SETTINGS_TABLE_NAME As String = "ProgramSettings"

    ''' <summary>
    ''' Holds the one settings table; every stored property reads and writes rows here, and Save
    ''' writes it out as XML.
    ''' </summary>
    Private dsSettings As DataSet

    ''' <summary>
    ''' Looks up the row whose ParameterName equals strParameter and reads or writes its
    ''' ParameterValue text. strDefault is handed to GetDataSetValue on reads only; setters pass
    ''' Nothing because SetDataSetValue takes no default.
    ''' </summary>
    Private Property SetupDataParameter(ByVal strParameter As String, Optional ByVal strDefault As String = Nothing) As String

        Get
            'Try to get data, return parameter value if succussful.
            'Return string value indicating error, if error encountered.
            Dim _value As New String("")
            Dim _err As String = ""

            If (GetDataSetValue(dsSettings, SETTINGS_TABLE_NAME, "ParameterName", strParameter, "ParameterValue", _value, strDefault, _err)) Then
                Return _value
            Else
                MsgBox("Error getting '" & strParameter & "' value!" & vbNewLine & vbNewLine & _err, MsgBoxStyle.Exclamation, "ERROR SETTING SETUP PARAMETER!")
                ' The typed getters cannot read this marker: Enum.Parse and TimeSpan.Parse throw
                ' on it, and ColorFromSetting turns it into a named colour whose ARGB components
                ' are all zero.
                Return "***ERROR***"
            End If

        End Get

        Set(ByVal value As String)
            'Try to set data, notify if error encountered.
            Dim _err As String = ""

            ' A failed write only shows a message: the setter returns normally, and the property
            ' setters that follow it still raise SettingsChanged.
            If (Not SetDataSetValue(dsSettings, SETTINGS_TABLE_NAME, "ParameterName", strParameter, "ParameterValue", value, _err)) Then
                MsgBox("Error setting '" & strParameter & "' value!" & vbNewLine & vbNewLine & _err, MsgBoxStyle.Exclamation, "ERROR SETTING SETUP PARAMETER!")
            End If

        End Set

    End Property

#Region "Parameter Definitions with Defaults"

    Friend Property AlwaysOnTop() As Boolean
        Get
            ' Reads the stored text and converts it with IsTrue, then hands that same text back to
            ' the setter under the same name before returning. The other Boolean getters follow
            ' the same read, convert and write-back steps.
            Dim _bool As String = Me.SetupDataParameter("AlwaysOnTop", "False")
            Dim _retVal As Boolean = IsTrue(_bool)

            Me.SetupDataParameter("AlwaysOnTop", "False") = _bool

            Return _retVal
        End Get
        Set(value As Boolean)
            ' Boolean.ToString stores "True" or "False". Unlike most setters, this one raises no
            ' SettingsChanged.
            Me.SetupDataParameter("AlwaysOnTop", Nothing) = value.ToString()
        End Set
    End Property

    Friend Property AudibleAlarm() As Boolean

        Get

            Dim _bool As String = Me.SetupDataParameter("AudibleAlarm", "False")
            Dim _retVal As Boolean = IsTrue(_bool)

            Me.SetupDataParameter("AudibleAlarm", "False") = _bool

            Return _retVal
        End Get
        Set(value As Boolean)
            ' No SettingsChanged is raised here either, so listeners are not told about this
            ' change until some other setter raises the event.
            Me.SetupDataParameter("AudibleAlarm", Nothing) = value.ToString()
        End Set
    End Property

    Friend Property ClockArrangement() As Arrangement
        Get
            Dim _value As String = Me.SetupDataParameter("ClockArrangement", Arrangement.Horizontal.ToString)
            ' Enum.Parse accepts a member name or a numeric string and is case-sensitive here;
            ' text that names no member throws ArgumentException out of this getter.
            Dim _retVal As Arrangement = [Enum].Parse(GetType(Arrangement), _value)
            Return _retVal
        End Get
        Set(value As Arrangement)
            ' Stored by member name, which is the form Enum.Parse reads back in the getter.
            Me.SetupDataParameter("ClockArrangement", Nothing) = value.ToString
            Me.OnSettingsChanged()
        End Set
    End Property

    Friend Property DisplaySecondaryClock() As Boolean
        Get
            Dim _value As String = Me.SetupDataParameter("DisplaySecondaryClock", "true")
            Dim _retVal As Boolean = IsTrue(_value)

            Me.SetupDataParameter("DisplaySecondaryClock", "true") = _value

            Return _retVal
        End Get
        Set(value As Boolean)
            Me.SetupDataParameter("DisplaySecondaryClock", Nothing) = value.ToString
            Me.OnSettingsChanged()
        End Set
    End Property

    Friend Property FederalHolidayTextColor() As System.Drawing.Color
        Get
            ' Colours are stored as Color.Name text and turned back into a Color by
            ' ColorFromSetting.
            Return ColorFromSetting(Me.SetupDataParameter("FederalHolidayTextColor", System.Drawing.Color.Black.Name))
        End Get
        Set(value As System.Drawing.Color)
            ' value.Name gives a known colour's name, such as "Black", or for any other colour its
            ' ARGB value as eight hex digits; ColorFromSetting reads both forms.
            Me.SetupDataParameter("FederalHolidayTextColor", Nothing) = value.Name
            Me.OnSettingsChanged()
        End Set
    End Property

    Friend Property HolidaysEnabled() As Boolean
        Get
            Dim _value As String = Me.SetupDataParameter("HolidaysEnabled", "False")
            Dim _retVal As Boolean = IsTrue(_value)

            Me.SetupDataParameter("HolidaysEnabled", "False") = _value

            Return _retVal
        End Get
        Set(value As Boolean)
            Me.SetupDataParameter("HolidaysEnabled", Nothing) = value.ToString

            Me.OnSettingsChanged()

        End Set
    End Property

    Friend Property FederalHolidaysEnabled() As Boolean
        Get
            Dim _value As String = Me.SetupDataParameter("FederalHolidaysEnabled", "False")
            Dim _retVal As Boolean = IsTrue(_value)

            Me.SetupDataParameter("FederalHolidaysEnabled", "False") = _value

            Return _retVal
        End Get
        Set(value As Boolean)
            Me.SetupDataParameter("FederalHolidaysEnabled", Nothing) = value.ToString

            Me.OnSettingsChanged()

        End Set
    End Property

    Friend Property CustomHolidaysEnabled() As Boolean
        Get
            Dim _value As String = Me.SetupDataParameter("CustomHolidaysEnabled", "False")
            Dim _retVal As Boolean = IsTrue(_value)

            Me.SetupDataParameter("CustomHolidaysEnabled", "False") = _value

            Return _retVal
        End Get
        Set(value As Boolean)
            Me.SetupDataParameter("CustomHolidaysEnabled", Nothing) = value.ToString

            Me.OnSettingsChanged()

        End Set
    End Property

    Friend Property FederalHolidayName() As String
        Get
            Dim _holiday As String = ""
            ' This value is not kept in the table. Each read asks IsFederalHoliday about today's
            ' date and returns whatever text it leaves in _holiday, which stays empty if it sets
            ' none.
            IsFederalHoliday(Now.Date, _holiday)

            Return _holiday
        End Get
        Set(value As String)


            ' The assigned value is not stored anywhere; setting this property only raises
            ' SettingsChanged.
            Me.OnSettingsChanged()

        End Set
    End Property

    Friend Property FederalHolidayBackColor() As System.Drawing.Color
        Get
            Return ColorFromSetting(Me.SetupDataParameter("FederalHolidayBackColor", System.Drawing.Color.White.Name))
        End Get
        Set(value As System.Drawing.Color)
            Me.SetupDataParameter("FederalHolidayBackColor", Nothing) = value.Name
            Me.OnSettingsChanged()
        End Set
    End Property

    Friend Property LargePrimaryClock() As Boolean
        Get
            Dim _value As String = Me.SetupDataParameter("LargePrimaryClock", "False")
            Dim _retVal As Boolean = IsTrue(_value)

            Me.SetupDataParameter("LargePrimaryClock", "False") = _value

            Return _retVal
        End Get
        Set(value As Boolean)
            ' Like LargeSecondaryClock, this setter raises no SettingsChanged.
            Me.SetupDataParameter("LargePrimaryClock", Nothing) = value.ToString
        End Set
    End Property

    Friend Property LargeSecondaryClock() As Boolean
        Get
            Dim _value As String = Me.SetupDataParameter("LargeSecondaryClock", "False")
            Dim _retVal As Boolean = IsTrue(_value)

            Me.SetupDataParameter("LargeSecondaryClock", "False") = _value

            Return _retVal
        End Get
        Set(value As Boolean)
            Me.SetupDataParameter("LargeSecondaryClock", Nothing) = value.ToString
        End Set
    End Property

    Friend Property LocalBackColor() As System.Drawing.Color
        Get
            Return ColorFromSetting(Me.SetupDataParameter("LocalBackColor", System.Drawing.Color.White.Name))
        End Get
        Set(value As System.Drawing.Color)
            Me.SetupDataParameter("LocalBackColor", Nothing) = value.Name
            Me.OnSettingsChanged()
        End Set
    End Property

    Friend Property LocalDisplayType() As ClockFormat
        Get
            ' The default is passed as member-name text, so the same Enum.Parse call below handles
            ' both the stored value and the fallback.
            Dim _value As String = Me.SetupDataParameter("LocalDisplayType", ClockFormat.Standard12H.ToString)
            Dim _retVal As ClockFormat = [Enum].Parse(GetType(ClockFormat), _value)
            Return _retVal
        End Get
        Set(value As ClockFormat)
            Me.SetupDataParameter("LocalDisplayType", Nothing) = value.ToString
            Me.OnSettingsChanged()
        End Set
    End Property

    Friend Property LocalTextColor() As System.Drawing.Color
        Get
            Return ColorFromSetting(Me.SetupDataParameter("LocalTextColor", System.Drawing.Color.Black.Name))
        End Get
        Set(value As System.Drawing.Color)
            Me.SetupDataParameter("LocalTextColor", Nothing) = value.Name
            Me.OnSettingsChanged()
        End Set
    End Property

    Friend Property PrimaryClockTimeZone() As TimeZoneType
        Get
            Dim _value As String = Me.SetupDataParameter("PrimaryClockTimeZone", TimeZoneType.UTC.ToString)
            Dim _retVal As TimeZoneType = [Enum].Parse(GetType(TimeZoneType), _value)
            Return _retVal
        End Get
        Set(value As TimeZoneType)
            Me.SetupDataParameter("PrimaryClockTimeZone", Nothing) = value.ToString
            Me.OnSettingsChanged()
        End Set
    End Property

    Friend Property TimerEnabled() As Boolean
        Get
            Dim _value As String = Me.SetupDataParameter("TimerEnabled", "False")
            Dim _retVal As Boolean = IsTrue(_value)

            Me.SetupDataParameter("TimerEnabled", "False") = _value

            Return _retVal
        End Get
        Set(value As Boolean)
            ' Changing this setting is announced to listeners, whereas changes to TimerLength,
            ' TimerMessage and TimerWarnTime are not.
            Me.SetupDataParameter("TimerEnabled", Nothing) = value.ToString
            Me.OnSettingsChanged()
        End Set
    End Property

    Friend Property TimerLength() As TimeSpan
        Get
            ' TimeSpan.Parse reads "hh:mm:ss", so the default "00:10:00" is ten minutes. An hours
            ' field above 23, such as "25:00:00", throws OverflowException, and unreadable text,
            ' the error marker included, throws FormatException.
            Return TimeSpan.Parse(Me.SetupDataParameter("TimerLength", "00:10:00"), culture)
        End Get
        Set(value As TimeSpan)
            ' The "c" format is the invariant [-][d.]hh:mm:ss[.fffffff] form that Parse reads
            ' back: 90 minutes is stored as "01:30:00", and 26 hours as "1.02:00:00".
            Me.SetupDataParameter("TimerLength", Nothing) = value.ToString("c")
        End Set
    End Property

    Friend Property TimerMessage() As String
        Get
            ' The text is returned exactly as stored, with no conversion; "IDENT" is only the
            ' fallback handed to GetDataSetValue.
            Return Me.SetupDataParameter("TimerMessage", "IDENT")
        End Get
        Set(value As String)
            Me.SetupDataParameter("TimerMessage", Nothing) = value
        End Set
    End Property

    ''' <summary>
    ''' TimerWarnTime is the interval before the expiration of the TimerLength at which point the Timer Warning Displays.
    ''' </summary>
    Friend Property TimerWarnTime() As TimeSpan
        Get
            ' Parsed and stored the same way as TimerLength.
            Return TimeSpan.Parse(Me.SetupDataParameter("TimerWarnTime", "00:10:00"), culture)
        End Get
        Set(value As TimeSpan)
            Me.SetupDataParameter("TimerWarnTime", Nothing) = value.ToString("c")
        End Set
    End Property

    Friend Property UTCBackColor() As System.Drawing.Color
        Get
            Return ColorFromSetting(Me.SetupDataParameter("UTCBackColor", System.Drawing.Color.White.Name))
        End Get
        Set(value As System.Drawing.Color)
            Me.SetupDataParameter("UTCBackColor", Nothing) = value.Name
            Me.OnSettingsChanged()
        End Set
    End Property

    Friend Property UTCDisplayType() As ClockFormat
        Get
            Dim _value As String = Me.SetupDataParameter("UTCDisplayType", ClockFormat.Military24H.ToString)
            Dim _retVal As ClockFormat = [Enum].Parse(GetType(ClockFormat), _value)
            Return _retVal
        End Get
        Set(value As ClockFormat)
            Me.SetupDataParameter("UTCDisplayType", Nothing) = value.ToString
            Me.OnSettingsChanged()
        End Set
    End Property

    Friend Property UTCTextColor() As System.Drawing.Color
        Get
            Return ColorFromSetting(Me.SetupDataParameter("UTCTextColor", System.Drawing.Color.Black.Name))
        End Get
        Set(value As System.Drawing.Color)
            Me.SetupDataParameter("UTCTextColor", Nothing) = value.Name
            Me.OnSettingsChanged()
        End Set
    End Property

    ''' <summary>
    ''' Reads back a colour stored as its Name: a known colour's name, or the ARGB hex text (such as
    ''' ff336699) that Name gives any other colour. Other text gives what Color.FromName gives, a
    ''' colour with that name and all ARGB components zero.
    ''' </summary>
    Private Shared Function ColorFromSetting(ByVal _value As String) As System.Drawing.Color
        ' FromName yields a known colour for names such as "White"; for any other text it yields a
        ' non-known colour that carries that text as its name.
        Dim _color As System.Drawing.Color = System.Drawing.Color.FromName(_value)
        Dim _argb As Integer
        ' Example: "ff336699" is not a known name, so it is parsed as hex into the signed Integer
        ' -13408615, and FromArgb then gives alpha 255, red 0x33, green 0x66 and blue 0x99.
        If Not _color.IsKnownColor AndAlso Integer.TryParse(_value, Globalization.NumberStyles.AllowHexSpecifier, culture, _argb) Then
            Return System.Drawing.Color.FromArgb(_argb)
        End If
        Return _color
    End Function

#End Region

#Region "Load and Save"

    ''' <summary>
    ''' Builds the default table through the in-memory overload, then writes it to _name as XML;
    ''' nothing is written if the build fails.
    ''' </summary>
    Friend Function CreateSettings(ByVal _name As String, ByRef _ds As DataSet, Optional ByRef _err As String = "") As Boolean
        'Create a default settings DataSet and save it to file.
        'Returns False if encountered errors.

        Try

            Dim _create As New String("")

            If (Not CreateSettings(_ds, _create)) Then Throw New ApplicationException(_create)

            ' Writes the field dsSettings. When this is reached from the file constructor, _ds is
            ' that same field passed ByRef down the chain, so the field holds the table just
            ' built.
            If (Not SaveXMLdata(_name, dsSettings, _create)) Then Throw New ApplicationException(_create)

            Return True

        Catch ex As Exception
            ' Each level puts its own prefix in front of the full exception text. A failure deep
            ' in the chain therefore reads as nested prefixes, for example LoadSettings, then
            ' CreateSettings.
            _err = "CreateSettings:  " & vbNewLine & vbNewLine & ex.ToString
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds a new table with ParameterName and ParameterValue columns and one row per stored
    ''' setting, 21 rows in all. Each row holds the text form that its property getter parses.
    ''' </summary>
    Friend Function CreateSettings(ByRef _ds As DataSet, Optional ByRef _err As String = "") As Boolean
        'Create a default settings DataSet.
        'Returns False if encountered errors.

        Try
            Dim _table As DataTable

            ' This table name is what LoadSettings later expects a loaded file to report.
            _table = New DataTable(SETTINGS_TABLE_NAME)
            ' Both columns must exist before any row is made, because NewRow takes its shape from
            ' the table's columns at the moment it is called.
            If (Not AddDataColumn(_table, "ParameterName", False, True, "", _err)) Then Throw New ApplicationException(_err)
            If (Not AddDataColumn(_table, "ParameterValue", False, False, "", _err)) Then Throw New ApplicationException(_err)

            Dim _settings_row As DataRow

            ' For each setting, NewRow creates a row with the table's schema, the two fields are
            ' filled, and Rows.Add attaches the row; a row that is never added is not part of the
            ' table.
            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "AlwaysOnTop"
            _settings_row("ParameterValue") = False.ToString
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "AudibleAlarm"
            _settings_row("ParameterValue") = False.ToString
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "ClockArrangement"
            _settings_row("ParameterValue") = Arrangement.Vertical.ToString
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "CustomHolidaysEnabled"
            _settings_row("ParameterValue") = False.ToString
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "DisplaySecondaryClock"
            _settings_row("ParameterValue") = True.ToString
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "FederalHolidayBackColor"
            _settings_row("ParameterValue") = System.Drawing.Color.White.Name
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "FederalHolidaysEnabled"
            _settings_row("ParameterValue") = False.ToString
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "FederalHolidayTextColor"
            _settings_row("ParameterValue") = System.Drawing.Color.Black.Name
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "LargePrimaryClock"
            _settings_row("ParameterValue") = True.ToString
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "LargeSecondaryClock"
            _settings_row("ParameterValue") = False.ToString
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "LocalBackColor"
            _settings_row("ParameterValue") = System.Drawing.Color.White.Name
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "LocalDisplayType"
            _settings_row("ParameterValue") = ClockFormat.Standard12H.ToString
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "LocalTextColor"
            _settings_row("ParameterValue") = System.Drawing.Color.Black.Name
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "PrimaryClockTimeZone"
            _settings_row("ParameterValue") = TimeZoneType.UTC.ToString
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "TimerEnabled"
            _settings_row("ParameterValue") = False.ToString
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "TimerLength"
            ' Stored in the same hh:mm:ss form that TimerLength parses, here ten minutes.
            _settings_row("ParameterValue") = ("00:10:00")
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "TimerMessage"
            _settings_row("ParameterValue") = ("IDENT")
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "TimerWarnTime"
            ' "00:00:00" parses back to TimeSpan.Zero.
            _settings_row("ParameterValue") = ("00:00:00")
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "UTCBackColor"
            _settings_row("ParameterValue") = System.Drawing.Color.White.Name
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "UTCDisplayType"
            _settings_row("ParameterValue") = ClockFormat.Military24H
            _table.Rows.Add(_settings_row)

            _settings_row = _table.NewRow
            _settings_row("ParameterName") = "UTCTextColor"
            _settings_row("ParameterValue") = System.Drawing.Color.Black.Name
            _table.Rows.Add(_settings_row)

            'All settings accessed/modified by name, not key, index unnecessary.

            _ds = New DataSet
            ' The DataSet is created and assigned only after every row is in place, so if any step
            ' above throws, the caller's _ds is left as it was.
            _ds.Tables.Add(_table)

            Return True

        Catch ex As Exception
            _err = "CreateSettings:" & vbNewLine & vbNewLine & ex.ToString
            Return False
        End Try

    End Function

    ''' <summary>
    ''' On success, _ds always ends up filled from the XML on disk. This is true whether the file
    ''' already existed, was missing and was created, or was unusable and was rebuilt.
    ''' </summary>
    Friend Function LoadSettings(ByVal _file As String, ByRef _ds As DataSet, Optional ByRef _err As String = "") As Boolean
        'Load the settings DataSet from file, creating a default version should one not be found.
        'Returns False if encountered errors, else True.

        Try

            Dim _create As New String("")
            Dim _load As String() = Nothing

            ' GetFileInfo splits the path into parts; a path it cannot handle throws, and the
            ' error is reported through _err.
            Dim _info As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(_file)
            Dim _directory As String = _info.DirectoryName

            ' The folder is created first so that CreateSettings can write the default file into
            ' it.
            If (Not Directory.Exists(_directory)) Then Directory.CreateDirectory(_directory)
            ' When the file is missing, defaults are built and saved, and the load below then
            ' reads that new file back.
            If (Not File.Exists(_file)) Then If (Not CreateSettings(_file, _ds, _create)) Then Throw New ApplicationException(_create)

            ' LoadXMLdata fills _load, which is then checked against the expected table name.
            If Not LoadXMLdata(_file, _ds, _load, _create) Then Throw New ApplicationException(_create)

            ' The file is valid only if exactly one name comes back and it equals
            ' SETTINGS_TABLE_NAME. {"ProgramSettings"} passes, while Nothing, an empty array, or
            ' {"ProgramSettings", "Extra"} fail.
            Dim _valid As Boolean = Not IsNothing(_load) AndAlso _load.Length = 1 AndAlso _load(0) = SETTINGS_TABLE_NAME

            If Not _valid Then
                ' An unusable file is deleted and replaced with the defaults, so any values it
                ' held are lost.
                File.Delete(_file)
                If Not CreateSettings(_file, _ds, _create) Then Throw New ApplicationException(_create)
                If Not LoadXMLdata(_file, _ds, _load, _create) Then Throw New ApplicationException(_create)
            End If

            Return True

        Catch ex As Exception
            _err = "LoadSettings:" & vbNewLine & vbNewLine & ex.ToString
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes dsSettings to _name. Property setters change only the in-memory table, so this call
    ''' is what persists them; on failure _err is replaced with the prefixed exception text.
    ''' </summary>
    Friend Function Save(ByVal _name As String, Optional ByRef _err As String = "") As Boolean
        'Save the settings DataSet to file.
        'Returns False if encountered errors.

        Try

            If (Not SaveXMLdata(_name, dsSettings, _err)) Then Throw New ApplicationException(_err)

            Return True

        Catch ex As Exception
            _err = "SaveSettings:" & vbNewLine & vbNewLine & ex.ToString
            Return False
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Raised by OnSettingsChanged with this instance as the sender; most setters raise it, but not
    ''' all of them do.
    ''' </summary>
    Public Event SettingsChanged(ByVal sender As Object, ByRef e As EventArgs)

    ''' <summary>
    ''' Being Public, this method can also be called from outside the setters to notify listeners,
    ''' for example after several changes in a row.
    ''' </summary>
    Public Sub OnSettingsChanged()

        RaiseEvent SettingsChanged(Me, EventArgs.Empty)

    End Sub

End Class
