Imports System.IO

Friend Module ProgramInformation

    ''' <summary>
    ''' The program's data folder under the user's application-data folder, ending in a separator.
    ''' </summary>
    Friend ReadOnly Property MyDataPath As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "UTCclock") & Path.DirectorySeparatorChar
        End Get
    End Property

    Friend ReadOnly Property SettingsFile As String
        Get
            Return MyDataPath & "ProgramSettings.xml"
        End Get
    End Property

End Module
