<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUTCclock
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.cmsMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnSetup = New System.Windows.Forms.ToolStripButton()
        Me.mnuShowToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrClock = New System.Windows.Forms.Timer(Me.components)
        Me.pnlClock = New System.Windows.Forms.Panel()
        Me.pnlPrimaryClock_Large = New System.Windows.Forms.Panel()
        Me.txtPrimaryHHMM = New System.Windows.Forms.TextBox()
        Me.txtPrimarySS = New System.Windows.Forms.TextBox()
        Me.lblPrimaryAbbr = New System.Windows.Forms.Label()
        Me.lblPrimaryDate = New System.Windows.Forms.Label()
        Me.pnlPrimaryClock_Small = New System.Windows.Forms.Panel()
        Me.lblPrimaryName = New System.Windows.Forms.Label()
        Me.lblPrimaryDateTime = New System.Windows.Forms.Label()
        Me.pnlSecondaryClock_Large = New System.Windows.Forms.Panel()
        Me.txtSecondaryHHMM = New System.Windows.Forms.TextBox()
        Me.txtSecondarySS = New System.Windows.Forms.TextBox()
        Me.lblSecondaryAbbr = New System.Windows.Forms.Label()
        Me.lblSecondaryDate = New System.Windows.Forms.Label()
        Me.pnlSecondaryClock_Small = New System.Windows.Forms.Panel()
        Me.lblSecondaryName = New System.Windows.Forms.Label()
        Me.lblSecondaryDateTime = New System.Windows.Forms.Label()
        Me.pnlTimer = New System.Windows.Forms.Panel()
        Me.pnltimerControls = New System.Windows.Forms.Panel()
        Me.btnTimerStart = New System.Windows.Forms.Button()
        Me.btnTimerReset = New System.Windows.Forms.Button()
        Me.lblTimer = New System.Windows.Forms.Label()
        Me.tmrCountdown = New System.Windows.Forms.Timer(Me.components)
        Me.pnlHoliday = New System.Windows.Forms.Panel()
        Me.lblHoliday = New System.Windows.Forms.Label()
        Me.tsMain.SuspendLayout()
        Me.cmsMain.SuspendLayout()
        Me.pnlClock.SuspendLayout()
        Me.pnlPrimaryClock_Large.SuspendLayout()
        Me.pnlPrimaryClock_Small.SuspendLayout()
        Me.pnlSecondaryClock_Large.SuspendLayout()
        Me.pnlSecondaryClock_Small.SuspendLayout()
        Me.pnlTimer.SuspendLayout()
        Me.pnltimerControls.SuspendLayout()
        Me.pnlHoliday.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSetup})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(410, 25)
        '
        'btnSetup
        '
        Me.btnSetup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnSetup.Name = "btnSetup"
        Me.btnSetup.Text = "Setup"
        '
        'cmsMain
        '
        Me.cmsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuShowToolStrip, Me.mnuSetup})
        Me.cmsMain.Name = "cmsMain"
        '
        'mnuShowToolStrip
        '
        Me.mnuShowToolStrip.Checked = True
        Me.mnuShowToolStrip.CheckOnClick = True
        Me.mnuShowToolStrip.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuShowToolStrip.Name = "mnuShowToolStrip"
        Me.mnuShowToolStrip.Text = "Show Toolbar"
        '
        'mnuSetup
        '
        Me.mnuSetup.Name = "mnuSetup"
        Me.mnuSetup.Text = "Setup..."
        '
        'tmrClock
        '
        Me.tmrClock.Interval = 1000
        '
        'pnlClock
        '
        Me.pnlClock.ContextMenuStrip = Me.cmsMain
        Me.pnlClock.Controls.Add(Me.pnlPrimaryClock_Large)
        Me.pnlClock.Controls.Add(Me.pnlPrimaryClock_Small)
        Me.pnlClock.Controls.Add(Me.pnlSecondaryClock_Large)
        Me.pnlClock.Controls.Add(Me.pnlSecondaryClock_Small)
        Me.pnlClock.Controls.Add(Me.pnlTimer)
        Me.pnlClock.Controls.Add(Me.pnlHoliday)
        Me.pnlClock.Location = New System.Drawing.Point(0, 25)
        Me.pnlClock.Name = "pnlClock"
        Me.pnlClock.Size = New System.Drawing.Size(410, 200)
        '
        'pnlPrimaryClock_Large
        '
        Me.pnlPrimaryClock_Large.Controls.Add(Me.txtPrimaryHHMM)
        Me.pnlPrimaryClock_Large.Controls.Add(Me.txtPrimarySS)
        Me.pnlPrimaryClock_Large.Controls.Add(Me.lblPrimaryAbbr)
        Me.pnlPrimaryClock_Large.Controls.Add(Me.lblPrimaryDate)
        Me.pnlPrimaryClock_Large.Location = New System.Drawing.Point(4, 4)
        Me.pnlPrimaryClock_Large.Name = "pnlPrimaryClock_Large"
        Me.pnlPrimaryClock_Large.Size = New System.Drawing.Size(200, 74)
        '
        'txtPrimaryHHMM
        '
        Me.txtPrimaryHHMM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrimaryHHMM.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold)
        Me.txtPrimaryHHMM.Location = New System.Drawing.Point(4, 6)
        Me.txtPrimaryHHMM.Name = "txtPrimaryHHMM"
        Me.txtPrimaryHHMM.ReadOnly = True
        Me.txtPrimaryHHMM.Size = New System.Drawing.Size(150, 37)
        Me.txtPrimaryHHMM.TabStop = False
        Me.txtPrimaryHHMM.Text = "0000"
        Me.txtPrimaryHHMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrimarySS
        '
        Me.txtPrimarySS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrimarySS.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.txtPrimarySS.Location = New System.Drawing.Point(158, 6)
        Me.txtPrimarySS.Name = "txtPrimarySS"
        Me.txtPrimarySS.ReadOnly = True
        Me.txtPrimarySS.Size = New System.Drawing.Size(38, 22)
        Me.txtPrimarySS.TabStop = False
        Me.txtPrimarySS.Text = "00"
        '
        'lblPrimaryAbbr
        '
        Me.lblPrimaryAbbr.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lblPrimaryAbbr.Location = New System.Drawing.Point(158, 30)
        Me.lblPrimaryAbbr.Name = "lblPrimaryAbbr"
        Me.lblPrimaryAbbr.Size = New System.Drawing.Size(38, 14)
        Me.lblPrimaryAbbr.Text = "UTC"
        '
        'lblPrimaryDate
        '
        Me.lblPrimaryDate.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblPrimaryDate.Location = New System.Drawing.Point(4, 50)
        Me.lblPrimaryDate.Name = "lblPrimaryDate"
        Me.lblPrimaryDate.Size = New System.Drawing.Size(192, 20)
        Me.lblPrimaryDate.Text = "Date"
        Me.lblPrimaryDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlPrimaryClock_Small
        '
        Me.pnlPrimaryClock_Small.Controls.Add(Me.lblPrimaryName)
        Me.pnlPrimaryClock_Small.Controls.Add(Me.lblPrimaryDateTime)
        Me.pnlPrimaryClock_Small.Location = New System.Drawing.Point(4, 4)
        Me.pnlPrimaryClock_Small.Name = "pnlPrimaryClock_Small"
        Me.pnlPrimaryClock_Small.Size = New System.Drawing.Size(200, 24)
        '
        'lblPrimaryName
        '
        Me.lblPrimaryName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPrimaryName.Location = New System.Drawing.Point(4, 4)
        Me.lblPrimaryName.Name = "lblPrimaryName"
        Me.lblPrimaryName.Size = New System.Drawing.Size(40, 16)
        Me.lblPrimaryName.Text = "UTC"
        '
        'lblPrimaryDateTime
        '
        Me.lblPrimaryDateTime.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblPrimaryDateTime.Location = New System.Drawing.Point(44, 4)
        Me.lblPrimaryDateTime.Name = "lblPrimaryDateTime"
        Me.lblPrimaryDateTime.Size = New System.Drawing.Size(152, 16)
        Me.lblPrimaryDateTime.Text = "Date Time"
        Me.lblPrimaryDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlSecondaryClock_Large
        '
        Me.pnlSecondaryClock_Large.Controls.Add(Me.txtSecondaryHHMM)
        Me.pnlSecondaryClock_Large.Controls.Add(Me.txtSecondarySS)
        Me.pnlSecondaryClock_Large.Controls.Add(Me.lblSecondaryAbbr)
        Me.pnlSecondaryClock_Large.Controls.Add(Me.lblSecondaryDate)
        Me.pnlSecondaryClock_Large.Location = New System.Drawing.Point(206, 4)
        Me.pnlSecondaryClock_Large.Name = "pnlSecondaryClock_Large"
        Me.pnlSecondaryClock_Large.Size = New System.Drawing.Size(200, 74)
        '
        'txtSecondaryHHMM
        '
        Me.txtSecondaryHHMM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSecondaryHHMM.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold)
        Me.txtSecondaryHHMM.Location = New System.Drawing.Point(4, 6)
        Me.txtSecondaryHHMM.Name = "txtSecondaryHHMM"
        Me.txtSecondaryHHMM.ReadOnly = True
        Me.txtSecondaryHHMM.Size = New System.Drawing.Size(150, 37)
        Me.txtSecondaryHHMM.TabStop = False
        Me.txtSecondaryHHMM.Text = "0000"
        Me.txtSecondaryHHMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSecondarySS
        '
        Me.txtSecondarySS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSecondarySS.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.txtSecondarySS.Location = New System.Drawing.Point(158, 6)
        Me.txtSecondarySS.Name = "txtSecondarySS"
        Me.txtSecondarySS.ReadOnly = True
        Me.txtSecondarySS.Size = New System.Drawing.Size(38, 22)
        Me.txtSecondarySS.TabStop = False
        Me.txtSecondarySS.Text = "00"
        '
        'lblSecondaryAbbr
        '
        Me.lblSecondaryAbbr.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lblSecondaryAbbr.Location = New System.Drawing.Point(158, 30)
        Me.lblSecondaryAbbr.Name = "lblSecondaryAbbr"
        Me.lblSecondaryAbbr.Size = New System.Drawing.Size(38, 14)
        Me.lblSecondaryAbbr.Text = "Local"
        '
        'lblSecondaryDate
        '
        Me.lblSecondaryDate.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblSecondaryDate.Location = New System.Drawing.Point(4, 50)
        Me.lblSecondaryDate.Name = "lblSecondaryDate"
        Me.lblSecondaryDate.Size = New System.Drawing.Size(192, 20)
        Me.lblSecondaryDate.Text = "Date"
        Me.lblSecondaryDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlSecondaryClock_Small
        '
        Me.pnlSecondaryClock_Small.Controls.Add(Me.lblSecondaryName)
        Me.pnlSecondaryClock_Small.Controls.Add(Me.lblSecondaryDateTime)
        Me.pnlSecondaryClock_Small.Location = New System.Drawing.Point(206, 4)
        Me.pnlSecondaryClock_Small.Name = "pnlSecondaryClock_Small"
        Me.pnlSecondaryClock_Small.Size = New System.Drawing.Size(200, 24)
        '
        'lblSecondaryName
        '
        Me.lblSecondaryName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblSecondaryName.Location = New System.Drawing.Point(4, 4)
        Me.lblSecondaryName.Name = "lblSecondaryName"
        Me.lblSecondaryName.Size = New System.Drawing.Size(40, 16)
        Me.lblSecondaryName.Text = "Local"
        '
        'lblSecondaryDateTime
        '
        Me.lblSecondaryDateTime.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblSecondaryDateTime.Location = New System.Drawing.Point(44, 4)
        Me.lblSecondaryDateTime.Name = "lblSecondaryDateTime"
        Me.lblSecondaryDateTime.Size = New System.Drawing.Size(152, 16)
        Me.lblSecondaryDateTime.Text = "Date Time"
        Me.lblSecondaryDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlTimer
        '
        Me.pnlTimer.Controls.Add(Me.pnltimerControls)
        Me.pnlTimer.Controls.Add(Me.lblTimer)
        Me.pnlTimer.Location = New System.Drawing.Point(4, 80)
        Me.pnlTimer.Name = "pnlTimer"
        Me.pnlTimer.Size = New System.Drawing.Size(200, 56)
        '
        'pnltimerControls
        '
        Me.pnltimerControls.Controls.Add(Me.btnTimerStart)
        Me.pnltimerControls.Controls.Add(Me.btnTimerReset)
        Me.pnltimerControls.Location = New System.Drawing.Point(18, 2)
        Me.pnltimerControls.Name = "pnltimerControls"
        Me.pnltimerControls.Size = New System.Drawing.Size(164, 26)
        '
        'btnTimerStart
        '
        Me.btnTimerStart.Location = New System.Drawing.Point(0, 0)
        Me.btnTimerStart.Name = "btnTimerStart"
        Me.btnTimerStart.Size = New System.Drawing.Size(80, 24)
        Me.btnTimerStart.Text = "Start"
        '
        'btnTimerReset
        '
        Me.btnTimerReset.Location = New System.Drawing.Point(84, 0)
        Me.btnTimerReset.Name = "btnTimerReset"
        Me.btnTimerReset.Size = New System.Drawing.Size(80, 24)
        Me.btnTimerReset.Text = "Reset"
        '
        'lblTimer
        '
        Me.lblTimer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblTimer.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblTimer.Name = "lblTimer"
        Me.lblTimer.Size = New System.Drawing.Size(200, 26)
        Me.lblTimer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrCountdown
        '
        Me.tmrCountdown.Interval = 1000
        '
        'pnlHoliday
        '
        Me.pnlHoliday.Controls.Add(Me.lblHoliday)
        Me.pnlHoliday.Location = New System.Drawing.Point(4, 138)
        Me.pnlHoliday.Name = "pnlHoliday"
        Me.pnlHoliday.Size = New System.Drawing.Size(200, 36)
        '
        'lblHoliday
        '
        Me.lblHoliday.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lblHoliday.Location = New System.Drawing.Point(0, 1)
        Me.lblHoliday.Name = "lblHoliday"
        Me.lblHoliday.Size = New System.Drawing.Size(200, 28)
        Me.lblHoliday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmUTCclock
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(410, 225)
        Me.ContextMenuStrip = Me.cmsMain
        Me.Controls.Add(Me.pnlClock)
        Me.Controls.Add(Me.tsMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmUTCclock"
        Me.Text = "UTCclock"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.cmsMain.ResumeLayout(False)
        Me.pnlClock.ResumeLayout(False)
        Me.pnlPrimaryClock_Large.ResumeLayout(False)
        Me.pnlPrimaryClock_Large.PerformLayout()
        Me.pnlPrimaryClock_Small.ResumeLayout(False)
        Me.pnlSecondaryClock_Large.ResumeLayout(False)
        Me.pnlSecondaryClock_Large.PerformLayout()
        Me.pnlSecondaryClock_Small.ResumeLayout(False)
        Me.pnlTimer.ResumeLayout(False)
        Me.pnltimerControls.ResumeLayout(False)
        Me.pnlHoliday.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents cmsMain As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuShowToolStrip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrClock As System.Windows.Forms.Timer
    Friend WithEvents pnlClock As System.Windows.Forms.Panel
    Friend WithEvents pnlPrimaryClock_Large As System.Windows.Forms.Panel
    Friend WithEvents txtPrimaryHHMM As System.Windows.Forms.TextBox
    Friend WithEvents txtPrimarySS As System.Windows.Forms.TextBox
    Friend WithEvents lblPrimaryAbbr As System.Windows.Forms.Label
    Friend WithEvents lblPrimaryDate As System.Windows.Forms.Label
    Friend WithEvents pnlPrimaryClock_Small As System.Windows.Forms.Panel
    Friend WithEvents lblPrimaryName As System.Windows.Forms.Label
    Friend WithEvents lblPrimaryDateTime As System.Windows.Forms.Label
    Friend WithEvents pnlSecondaryClock_Large As System.Windows.Forms.Panel
    Friend WithEvents txtSecondaryHHMM As System.Windows.Forms.TextBox
    Friend WithEvents txtSecondarySS As System.Windows.Forms.TextBox
    Friend WithEvents lblSecondaryAbbr As System.Windows.Forms.Label
    Friend WithEvents lblSecondaryDate As System.Windows.Forms.Label
    Friend WithEvents pnlSecondaryClock_Small As System.Windows.Forms.Panel
    Friend WithEvents lblSecondaryName As System.Windows.Forms.Label
    Friend WithEvents lblSecondaryDateTime As System.Windows.Forms.Label
    Friend WithEvents pnlTimer As System.Windows.Forms.Panel
    Friend WithEvents pnltimerControls As System.Windows.Forms.Panel
    Friend WithEvents btnTimerStart As System.Windows.Forms.Button
    Friend WithEvents btnTimerReset As System.Windows.Forms.Button
    Friend WithEvents lblTimer As System.Windows.Forms.Label
    Friend WithEvents tmrCountdown As System.Windows.Forms.Timer
    Friend WithEvents pnlHoliday As System.Windows.Forms.Panel
    Friend WithEvents lblHoliday As System.Windows.Forms.Label
End Class
