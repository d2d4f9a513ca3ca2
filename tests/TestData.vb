' The main window and the setup dialog draw on an X display: the tests share one program data
' folder, so they run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestData

    ''' <summary>
    ''' Points the program's data folder (ProgramInformation.MyDataPath) at a folder of the test run,
    ''' once, before any window opens.
    ''' </summary>
    Sub New()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
    End Sub

    ''' <summary>
    ''' Empties the program's data folder.
    ''' </summary>
    Friend Function NewDataPath() As String
        If Directory.Exists(MyDataPath) Then Directory.Delete(MyDataPath, True)
        Directory.CreateDirectory(MyDataPath)
        Return MyDataPath
    End Function

    ''' <summary>
    ''' Starts the main window as the program does, through its default instance, on an empty data
    ''' folder. The caller disposes it.
    ''' </summary>
    Friend Function StartMainWindow() As frmUTCclock
        NewDataPath()
        Dim _main As frmUTCclock = Global.UTCclock.My.MyProject.Forms.frmUTCclock
        _main.Show()
        Return _main
    End Function

End Module
