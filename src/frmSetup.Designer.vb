<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetup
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
        Me.chkAlwaysOnTop = New System.Windows.Forms.CheckBox()
        Me.chkAudibleAlarm = New System.Windows.Forms.CheckBox()
        Me.lblClockArrangement = New System.Windows.Forms.Label()
        Me.cboClockArrangement = New System.Windows.Forms.ComboBox()
        Me.lblPrimaryClockTimeZone = New System.Windows.Forms.Label()
        Me.cboPrimaryClockTimeZone = New System.Windows.Forms.ComboBox()
        Me.chkLargePrimaryClock = New System.Windows.Forms.CheckBox()
        Me.chkLargeSecondaryClock = New System.Windows.Forms.CheckBox()
        Me.chkDisplaySecondaryClock = New System.Windows.Forms.CheckBox()
        Me.lblUTCDisplayType = New System.Windows.Forms.Label()
        Me.cboUTCDisplayType = New System.Windows.Forms.ComboBox()
        Me.lblLocalDisplayType = New System.Windows.Forms.Label()
        Me.cboLocalDisplayType = New System.Windows.Forms.ComboBox()
        Me.lblUTCColors = New System.Windows.Forms.Label()
        Me.cboUTCBackColor = New System.Windows.Forms.ComboBox()
        Me.cboUTCTextColor = New System.Windows.Forms.ComboBox()
        Me.lblLocalColors = New System.Windows.Forms.Label()
        Me.cboLocalBackColor = New System.Windows.Forms.ComboBox()
        Me.cboLocalTextColor = New System.Windows.Forms.ComboBox()
        Me.lblFederalHolidayColors = New System.Windows.Forms.Label()
        Me.cboFederalHolidayBackColor = New System.Windows.Forms.ComboBox()
        Me.cboFederalHolidayTextColor = New System.Windows.Forms.ComboBox()
        Me.chkHolidaysEnabled = New System.Windows.Forms.CheckBox()
        Me.chkFederalHolidaysEnabled = New System.Windows.Forms.CheckBox()
        Me.chkCustomHolidaysEnabled = New System.Windows.Forms.CheckBox()
        Me.chkTimerEnabled = New System.Windows.Forms.CheckBox()
        Me.lblTimerLength = New System.Windows.Forms.Label()
        Me.txtTimerLength = New System.Windows.Forms.TextBox()
        Me.lblTimerWarnTime = New System.Windows.Forms.Label()
        Me.txtTimerWarnTime = New System.Windows.Forms.TextBox()
        Me.lblTimerMessage = New System.Windows.Forms.Label()
        Me.txtTimerMessage = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlPreview = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'chkAlwaysOnTop
        '
        Me.chkAlwaysOnTop.Location = New System.Drawing.Point(8, 8)
        Me.chkAlwaysOnTop.Name = "chkAlwaysOnTop"
        Me.chkAlwaysOnTop.Size = New System.Drawing.Size(150, 21)
        Me.chkAlwaysOnTop.Text = "Always on top"
        '
        'chkAudibleAlarm
        '
        Me.chkAudibleAlarm.Location = New System.Drawing.Point(200, 8)
        Me.chkAudibleAlarm.Name = "chkAudibleAlarm"
        Me.chkAudibleAlarm.Size = New System.Drawing.Size(150, 21)
        Me.chkAudibleAlarm.Text = "Audible alarm"
        '
        'lblClockArrangement
        '
        Me.lblClockArrangement.Location = New System.Drawing.Point(8, 37)
        Me.lblClockArrangement.Name = "lblClockArrangement"
        Me.lblClockArrangement.Size = New System.Drawing.Size(110, 17)
        Me.lblClockArrangement.Text = "Arrangement"
        '
        'cboClockArrangement
        '
        Me.cboClockArrangement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClockArrangement.Location = New System.Drawing.Point(120, 34)
        Me.cboClockArrangement.Name = "cboClockArrangement"
        Me.cboClockArrangement.Size = New System.Drawing.Size(130, 21)
        '
        'lblPrimaryClockTimeZone
        '
        Me.lblPrimaryClockTimeZone.Location = New System.Drawing.Point(8, 63)
        Me.lblPrimaryClockTimeZone.Name = "lblPrimaryClockTimeZone"
        Me.lblPrimaryClockTimeZone.Size = New System.Drawing.Size(110, 17)
        Me.lblPrimaryClockTimeZone.Text = "Primary clock"
        '
        'cboPrimaryClockTimeZone
        '
        Me.cboPrimaryClockTimeZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrimaryClockTimeZone.Location = New System.Drawing.Point(120, 60)
        Me.cboPrimaryClockTimeZone.Name = "cboPrimaryClockTimeZone"
        Me.cboPrimaryClockTimeZone.Size = New System.Drawing.Size(130, 21)
        '
        'chkLargePrimaryClock
        '
        Me.chkLargePrimaryClock.Location = New System.Drawing.Point(8, 86)
        Me.chkLargePrimaryClock.Name = "chkLargePrimaryClock"
        Me.chkLargePrimaryClock.Size = New System.Drawing.Size(180, 21)
        Me.chkLargePrimaryClock.Text = "Large primary clock"
        '
        'chkLargeSecondaryClock
        '
        Me.chkLargeSecondaryClock.Location = New System.Drawing.Point(200, 86)
        Me.chkLargeSecondaryClock.Name = "chkLargeSecondaryClock"
        Me.chkLargeSecondaryClock.Size = New System.Drawing.Size(180, 21)
        Me.chkLargeSecondaryClock.Text = "Large secondary clock"
        '
        'chkDisplaySecondaryClock
        '
        Me.chkDisplaySecondaryClock.Location = New System.Drawing.Point(8, 112)
        Me.chkDisplaySecondaryClock.Name = "chkDisplaySecondaryClock"
        Me.chkDisplaySecondaryClock.Size = New System.Drawing.Size(180, 21)
        Me.chkDisplaySecondaryClock.Text = "Show secondary clock"
        '
        'lblUTCDisplayType
        '
        Me.lblUTCDisplayType.Location = New System.Drawing.Point(8, 141)
        Me.lblUTCDisplayType.Name = "lblUTCDisplayType"
        Me.lblUTCDisplayType.Size = New System.Drawing.Size(110, 17)
        Me.lblUTCDisplayType.Text = "UTC format"
        '
        'cboUTCDisplayType
        '
        Me.cboUTCDisplayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUTCDisplayType.Location = New System.Drawing.Point(120, 138)
        Me.cboUTCDisplayType.Name = "cboUTCDisplayType"
        Me.cboUTCDisplayType.Size = New System.Drawing.Size(130, 21)
        '
        'lblLocalDisplayType
        '
        Me.lblLocalDisplayType.Location = New System.Drawing.Point(8, 167)
        Me.lblLocalDisplayType.Name = "lblLocalDisplayType"
        Me.lblLocalDisplayType.Size = New System.Drawing.Size(110, 17)
        Me.lblLocalDisplayType.Text = "Local format"
        '
        'cboLocalDisplayType
        '
        Me.cboLocalDisplayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLocalDisplayType.Location = New System.Drawing.Point(120, 164)
        Me.cboLocalDisplayType.Name = "cboLocalDisplayType"
        Me.cboLocalDisplayType.Size = New System.Drawing.Size(130, 21)
        '
        'lblUTCColors
        '
        Me.lblUTCColors.Location = New System.Drawing.Point(8, 193)
        Me.lblUTCColors.Name = "lblUTCColors"
        Me.lblUTCColors.Size = New System.Drawing.Size(110, 17)
        Me.lblUTCColors.Text = "UTC back, text"
        '
        'cboUTCBackColor
        '
        Me.cboUTCBackColor.Location = New System.Drawing.Point(120, 190)
        Me.cboUTCBackColor.Name = "cboUTCBackColor"
        Me.cboUTCBackColor.Size = New System.Drawing.Size(130, 21)
        '
        'cboUTCTextColor
        '
        Me.cboUTCTextColor.Location = New System.Drawing.Point(254, 190)
        Me.cboUTCTextColor.Name = "cboUTCTextColor"
        Me.cboUTCTextColor.Size = New System.Drawing.Size(130, 21)
        '
        'lblLocalColors
        '
        Me.lblLocalColors.Location = New System.Drawing.Point(8, 219)
        Me.lblLocalColors.Name = "lblLocalColors"
        Me.lblLocalColors.Size = New System.Drawing.Size(110, 17)
        Me.lblLocalColors.Text = "Local back, text"
        '
        'cboLocalBackColor
        '
        Me.cboLocalBackColor.Location = New System.Drawing.Point(120, 216)
        Me.cboLocalBackColor.Name = "cboLocalBackColor"
        Me.cboLocalBackColor.Size = New System.Drawing.Size(130, 21)
        '
        'cboLocalTextColor
        '
        Me.cboLocalTextColor.Location = New System.Drawing.Point(254, 216)
        Me.cboLocalTextColor.Name = "cboLocalTextColor"
        Me.cboLocalTextColor.Size = New System.Drawing.Size(130, 21)
        '
        'lblFederalHolidayColors
        '
        Me.lblFederalHolidayColors.Location = New System.Drawing.Point(8, 245)
        Me.lblFederalHolidayColors.Name = "lblFederalHolidayColors"
        Me.lblFederalHolidayColors.Size = New System.Drawing.Size(110, 17)
        Me.lblFederalHolidayColors.Text = "Holiday back, text"
        '
        'cboFederalHolidayBackColor
        '
        Me.cboFederalHolidayBackColor.Location = New System.Drawing.Point(120, 242)
        Me.cboFederalHolidayBackColor.Name = "cboFederalHolidayBackColor"
        Me.cboFederalHolidayBackColor.Size = New System.Drawing.Size(130, 21)
        '
        'cboFederalHolidayTextColor
        '
        Me.cboFederalHolidayTextColor.Location = New System.Drawing.Point(254, 242)
        Me.cboFederalHolidayTextColor.Name = "cboFederalHolidayTextColor"
        Me.cboFederalHolidayTextColor.Size = New System.Drawing.Size(130, 21)
        '
        'chkHolidaysEnabled
        '
        Me.chkHolidaysEnabled.Location = New System.Drawing.Point(8, 268)
        Me.chkHolidaysEnabled.Name = "chkHolidaysEnabled"
        Me.chkHolidaysEnabled.Size = New System.Drawing.Size(110, 21)
        Me.chkHolidaysEnabled.Text = "Holidays"
        '
        'chkFederalHolidaysEnabled
        '
        Me.chkFederalHolidaysEnabled.Location = New System.Drawing.Point(120, 268)
        Me.chkFederalHolidaysEnabled.Name = "chkFederalHolidaysEnabled"
        Me.chkFederalHolidaysEnabled.Size = New System.Drawing.Size(130, 21)
        Me.chkFederalHolidaysEnabled.Text = "Federal"
        '
        'chkCustomHolidaysEnabled
        '
        Me.chkCustomHolidaysEnabled.Location = New System.Drawing.Point(254, 268)
        Me.chkCustomHolidaysEnabled.Name = "chkCustomHolidaysEnabled"
        Me.chkCustomHolidaysEnabled.Size = New System.Drawing.Size(130, 21)
        Me.chkCustomHolidaysEnabled.Text = "Custom"
        '
        'chkTimerEnabled
        '
        Me.chkTimerEnabled.Location = New System.Drawing.Point(8, 294)
        Me.chkTimerEnabled.Name = "chkTimerEnabled"
        Me.chkTimerEnabled.Size = New System.Drawing.Size(110, 21)
        Me.chkTimerEnabled.Text = "Timer"
        '
        'lblTimerLength
        '
        Me.lblTimerLength.Location = New System.Drawing.Point(8, 323)
        Me.lblTimerLength.Name = "lblTimerLength"
        Me.lblTimerLength.Size = New System.Drawing.Size(110, 17)
        Me.lblTimerLength.Text = "Timer length"
        '
        'txtTimerLength
        '
        Me.txtTimerLength.Location = New System.Drawing.Point(120, 320)
        Me.txtTimerLength.Name = "txtTimerLength"
        Me.txtTimerLength.Size = New System.Drawing.Size(130, 21)
        '
        'lblTimerWarnTime
        '
        Me.lblTimerWarnTime.Location = New System.Drawing.Point(8, 349)
        Me.lblTimerWarnTime.Name = "lblTimerWarnTime"
        Me.lblTimerWarnTime.Size = New System.Drawing.Size(110, 17)
        Me.lblTimerWarnTime.Text = "Warn at"
        '
        'txtTimerWarnTime
        '
        Me.txtTimerWarnTime.Location = New System.Drawing.Point(120, 346)
        Me.txtTimerWarnTime.Name = "txtTimerWarnTime"
        Me.txtTimerWarnTime.Size = New System.Drawing.Size(130, 21)
        '
        'lblTimerMessage
        '
        Me.lblTimerMessage.Location = New System.Drawing.Point(8, 375)
        Me.lblTimerMessage.Name = "lblTimerMessage"
        Me.lblTimerMessage.Size = New System.Drawing.Size(110, 17)
        Me.lblTimerMessage.Text = "Timer message"
        '
        'txtTimerMessage
        '
        Me.txtTimerMessage.Location = New System.Drawing.Point(120, 372)
        Me.txtTimerMessage.Name = "txtTimerMessage"
        Me.txtTimerMessage.Size = New System.Drawing.Size(264, 21)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(654, 404)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 26)
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(750, 404)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 26)
        Me.btnCancel.Text = "Cancel"
        '
        'pnlPreview
        '
        Me.pnlPreview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlPreview.Location = New System.Drawing.Point(396, 8)
        Me.pnlPreview.Name = "pnlPreview"
        Me.pnlPreview.Size = New System.Drawing.Size(444, 388)
        '
        'frmSetup
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(848, 438)
        Me.Controls.Add(Me.chkAlwaysOnTop)
        Me.Controls.Add(Me.chkAudibleAlarm)
        Me.Controls.Add(Me.lblClockArrangement)
        Me.Controls.Add(Me.cboClockArrangement)
        Me.Controls.Add(Me.lblPrimaryClockTimeZone)
        Me.Controls.Add(Me.cboPrimaryClockTimeZone)
        Me.Controls.Add(Me.chkLargePrimaryClock)
        Me.Controls.Add(Me.chkLargeSecondaryClock)
        Me.Controls.Add(Me.chkDisplaySecondaryClock)
        Me.Controls.Add(Me.lblUTCDisplayType)
        Me.Controls.Add(Me.cboUTCDisplayType)
        Me.Controls.Add(Me.lblLocalDisplayType)
        Me.Controls.Add(Me.cboLocalDisplayType)
        Me.Controls.Add(Me.lblUTCColors)
        Me.Controls.Add(Me.cboUTCBackColor)
        Me.Controls.Add(Me.cboUTCTextColor)
        Me.Controls.Add(Me.lblLocalColors)
        Me.Controls.Add(Me.cboLocalBackColor)
        Me.Controls.Add(Me.cboLocalTextColor)
        Me.Controls.Add(Me.lblFederalHolidayColors)
        Me.Controls.Add(Me.cboFederalHolidayBackColor)
        Me.Controls.Add(Me.cboFederalHolidayTextColor)
        Me.Controls.Add(Me.chkHolidaysEnabled)
        Me.Controls.Add(Me.chkFederalHolidaysEnabled)
        Me.Controls.Add(Me.chkCustomHolidaysEnabled)
        Me.Controls.Add(Me.chkTimerEnabled)
        Me.Controls.Add(Me.lblTimerLength)
        Me.Controls.Add(Me.txtTimerLength)
        Me.Controls.Add(Me.lblTimerWarnTime)
        Me.Controls.Add(Me.txtTimerWarnTime)
        Me.Controls.Add(Me.lblTimerMessage)
        Me.Controls.Add(Me.txtTimerMessage)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.pnlPreview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UTCclock Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chkAlwaysOnTop As System.Windows.Forms.CheckBox
    Friend WithEvents chkAudibleAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents lblClockArrangement As System.Windows.Forms.Label
    Friend WithEvents cboClockArrangement As System.Windows.Forms.ComboBox
    Friend WithEvents lblPrimaryClockTimeZone As System.Windows.Forms.Label
    Friend WithEvents cboPrimaryClockTimeZone As System.Windows.Forms.ComboBox
    Friend WithEvents chkLargePrimaryClock As System.Windows.Forms.CheckBox
    Friend WithEvents chkLargeSecondaryClock As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplaySecondaryClock As System.Windows.Forms.CheckBox
    Friend WithEvents lblUTCDisplayType As System.Windows.Forms.Label
    Friend WithEvents cboUTCDisplayType As System.Windows.Forms.ComboBox
    Friend WithEvents lblLocalDisplayType As System.Windows.Forms.Label
    Friend WithEvents cboLocalDisplayType As System.Windows.Forms.ComboBox
    Friend WithEvents lblUTCColors As System.Windows.Forms.Label
    Friend WithEvents cboUTCBackColor As System.Windows.Forms.ComboBox
    Friend WithEvents cboUTCTextColor As System.Windows.Forms.ComboBox
    Friend WithEvents lblLocalColors As System.Windows.Forms.Label
    Friend WithEvents cboLocalBackColor As System.Windows.Forms.ComboBox
    Friend WithEvents cboLocalTextColor As System.Windows.Forms.ComboBox
    Friend WithEvents lblFederalHolidayColors As System.Windows.Forms.Label
    Friend WithEvents cboFederalHolidayBackColor As System.Windows.Forms.ComboBox
    Friend WithEvents cboFederalHolidayTextColor As System.Windows.Forms.ComboBox
    Friend WithEvents chkHolidaysEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkFederalHolidaysEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustomHolidaysEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkTimerEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents lblTimerLength As System.Windows.Forms.Label
    Friend WithEvents txtTimerLength As System.Windows.Forms.TextBox
    Friend WithEvents lblTimerWarnTime As System.Windows.Forms.Label
    Friend WithEvents txtTimerWarnTime As System.Windows.Forms.TextBox
    Friend WithEvents lblTimerMessage As System.Windows.Forms.Label
    Friend WithEvents txtTimerMessage As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlPreview As System.Windows.Forms.Panel
End Class
