''' <summary>
''' Opens the setup dialog twice over a running main window. After Cancel, the file and the window's
''' Settings still hold Vertical. After a change and OK, both hold Horizontal and the window puts
''' its clocks side by side.
''' </summary>
Public Class SetupDialogTests

    <Fact>
    Public Sub OkSavesAndHandsOnTheChangeCancelDropsIt()
        Using _main As frmUTCclock = StartMainWindow()
            Using _setup As New frmSetup
                ' Show instead of ShowDialog lets the test go on running, which is why btnOK_Click
                ' also calls Close.
                _setup.Show()
                _setup.cboClockArrangement.SelectedItem = "Horizontal"
                _setup.btnCancel.PerformClick()
            End Using
            Assert.Equal(Arrangement.Vertical, New ProgramSettings(SettingsFile).ClockArrangement)
            Assert.Equal(Arrangement.Vertical, _main.Settings.ClockArrangement)

            Using _setup As New frmSetup
                _setup.Show()
                ' The preview is the main window's clock panel, found under its own name inside
                ' pnlPreview.
                Dim _preview As Control = _setup.pnlPreview.Controls("pnlClock")
                Dim _narrow As Integer = _preview.Width
                _setup.cboClockArrangement.SelectedItem = "Horizontal"
                ' The preview is laid out again at once.
                Assert.True(_preview.Width > _narrow)
                _setup.btnOK.PerformClick()
            End Using
            Assert.Equal(Arrangement.Horizontal, New ProgramSettings(SettingsFile).ClockArrangement)
            Assert.Equal(Arrangement.Horizontal, _main.Settings.ClockArrangement)
            Assert.Equal(_main.pnlPrimaryClock_Large.Top, _main.pnlSecondaryClock_Small.Top)
        End Using
    End Sub

End Class
