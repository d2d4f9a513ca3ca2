''' <summary>
''' Lays out and colors a panel of clock displays. FormatDisplay picks a horizontal or vertical
''' layout, then applies colors and finally fits the panel to its parent. The layout routines place
''' the primary clock, the optional secondary clock, the timer and the holiday banner one after
''' another. A running LastBottom value means each later piece is placed below whatever is already
''' placed. FormatTimer and FormatHoliday position and size those two sub-panels during layout.
''' Every routine finds child controls by fixed names, so the target panel must hold
''' pnlPrimaryClock_Large/Small, pnlSecondaryClock_Large/Small, pnltimer and pnlHoliday with their
''' named children.
''' </summary>
Module modFormat
    Private LargeClockSize As Size
    Private SmallClockSize As Size

    ''' <summary>
    ''' Entry point for redrawing the layout. The layout routine sets TargetPanel.ClientSize, and
    ''' that size is then used to center the panel inside its parent in setup, or to resize the
    ''' parent to fit it otherwise. The toolstrip is synced only when the parent holds a control
    ''' keyed "tsMain".
    ''' </summary>
    Friend Sub FormatDisplay(Settings As ProgramSettings, IsSetup As Boolean, IsHoliday As Boolean, HolidayName As String, ShowToolStrip As Boolean, ByRef TargetPanel As Panel)
        ' An arrangement value that matches neither case skips layout entirely, but colors and
        ' positioning below still run on the existing sizes.
        Select Case Settings.ClockArrangement
            Case Arrangement.Horizontal
                FormatHorizontal(Settings, IsSetup, IsHoliday, HolidayName, TargetPanel)
            Case Arrangement.Vertical
                FormatVertical(Settings, IsSetup, IsHoliday, HolidayName, TargetPanel)
        End Select
        'format the colors
        SetDisplayColors(Settings, TargetPanel)

        ' Both offsets stay 0 in the non-setup case, so the panel sits at the parent's top-left
        ' corner.
        Dim DX As Integer = 0
        Dim DY As Integer = 0
        'if it's the main window, just move the panel to (0,0), otherwise re-center the panel in the holder
        If IsSetup Then
            ' The / operator gives a Double that is rounded back to Integer with banker's
            ' rounding, e.g. (300 - 251) / 2 = 24.5 becomes 24. The offset is negative if the
            ' panel is larger than its holder.
            DX = (TargetPanel.Parent.Size.Width - TargetPanel.Width) / 2
            DY = (TargetPanel.Parent.Size.Height - TargetPanel.Height) / 2
        Else
            ' Shrinks or grows the parent's client area to exactly the panel size computed by the
            ' layout routine.
            TargetPanel.Parent.ClientSize = TargetPanel.Size
        End If
        TargetPanel.Location = New Point(DX, DY)

        ' Controls.Item with a key returns Nothing when no child has that name, so this check
        ' limits the toolstrip call to a parent that actually has the toolstrip.
        If Not IsNothing(TargetPanel.Parent.Controls.Item("tsMain")) Then
            'need to keep the toolstrip and menu handler in sync during "overrides" with the main panel view
            '  (because the relations may be confused if toggled during preview)
            frmUTCclock.FormatToolstrip(ShowToolStrip)
        End If
    End Sub

    ''' <summary>
    ''' Places the primary clock at the top-left and the secondary clock in a second column to its
    ''' right. The timer goes in one of six spots depending on which clocks are large, and the
    ''' holiday banner spans below everything. The panel width is always two large-clock widths,
    ''' whatever is visible.
    ''' </summary>
    Private Sub FormatHorizontal(Settings As ProgramSettings, IsSetup As Boolean, IsHoliday As Boolean, HolidayName As String, ByRef TargetPanel As Panel)
        'this is using a fixed setting value for the PADDING in clockpanel
        Dim X As Integer = 4                'internal X-padding
        Dim Y As Integer = 4                'internal Y-padding
        Dim DX As Integer
        Dim DY As Integer
        Dim DWidth As Integer

        Dim PrimaryWidth As Integer = TargetPanel.Controls.Item("pnlPrimaryClock_Large").Width   'define for clarity
        ' Covers both columns plus the 2-pixel gap. With a 200-wide large clock this gives 402,
        ' spanning x 4..406, which is exactly the primary at 4..204 plus the secondary at
        ' 206..406.
        Dim SmallWidth As Integer = 2 * PrimaryWidth + 2    'default width used for small forms
        Dim LastBottom As Integer

        'primary clock
        If Settings.LargePrimaryClock Then
            TargetPanel.Controls.Item("pnlPrimaryClock_Large").Visible = True
            TargetPanel.Controls.Item("pnlPrimaryClock_Small").Visible = False
            TargetPanel.Controls.Item("pnlPrimaryClock_Large").Location = New Point(X, Y)
            LastBottom = TargetPanel.Controls.Item("pnlPrimaryClock_Large").Bottom
        Else
            TargetPanel.Controls.Item("pnlPrimaryClock_Large").Visible = False
            TargetPanel.Controls.Item("pnlPrimaryClock_Small").Visible = True
            TargetPanel.Controls.Item("pnlPrimaryClock_Small").Location = New Point(X, Y)
            LastBottom = TargetPanel.Controls.Item("pnlPrimaryClock_Small").Bottom
        End If
        'set the secondary clock location in case we're converting from small to large
        DX = X + TargetPanel.Controls.Item("pnlPrimaryClock_Large").Width + 2
        DY = Y

        'secondary clock
        If Not Settings.DisplaySecondaryClock Then
            'no secondary clock
            TargetPanel.Controls.Item("pnlSecondaryClock_Small").Visible = False
            TargetPanel.Controls.Item("pnlSecondaryClock_Large").Visible = False
        ElseIf Settings.LargeSecondaryClock Then
            'large secondary clock
            TargetPanel.Controls.Item("pnlSecondaryClock_Small").Visible = False
            TargetPanel.Controls.Item("pnlSecondaryClock_Large").Visible = True
            TargetPanel.Controls.Item("pnlSecondaryClock_Large").Location = New Point(DX, DY)
            'patch up the base for other layouts w/ short panels
            LastBottom = Math.Max(LastBottom, TargetPanel.Controls.Item("pnlSecondaryClock_Large").Bottom)
        Else
            'small secondary clock
            TargetPanel.Controls.Item("pnlSecondaryClock_Small").Visible = True
            TargetPanel.Controls.Item("pnlSecondaryClock_Large").Visible = False
            ' LastBottom is not raised for the small secondary; the timer branch for large primary
            ' plus small secondary places the timer from this panel's own Bottom instead.
            TargetPanel.Controls.Item("pnlSecondaryClock_Small").Location = New Point(DX, DY)
        End If

        'timer
        If IsSetup Or Settings.TimerEnabled Then
            TargetPanel.Controls.Item("pnltimer").Visible = True
            ' The first two branches catch every case without a secondary clock. The remaining
            ' four are therefore reached only when the secondary is displayed, and they split on
            ' the two size flags.
            If Settings.LargePrimaryClock And Not Settings.DisplaySecondaryClock Then
                'just the large primary clock, timer right of primary clock
                DX = TargetPanel.Controls.Item("pnlPrimaryClock_Large").Right + 2
                DY = Y
                FormatTimer(TargetPanel, DX, DY, PrimaryWidth)
            ElseIf Not Settings.LargePrimaryClock And Not Settings.DisplaySecondaryClock Then
                'just the small primary clock (horizontal only), timer right of primary clock
                DX = TargetPanel.Controls.Item("pnlPrimaryClock_Large").Right + 2                    'large size is the limiting size
                DY = Y
                FormatTimer(TargetPanel, DX, DY, PrimaryWidth)
            ElseIf Settings.LargePrimaryClock And Not Settings.LargeSecondaryClock Then
                'large primary clock and small secondary clock (horizontal only), timer under secondary clock and right justified
                DX = TargetPanel.Controls.Item("pnlSecondaryClock_Small").Left
                DY = TargetPanel.Controls.Item("pnlSecondaryClock_Small").Bottom + 2
                FormatTimer(TargetPanel, DX, DY, PrimaryWidth)
            ElseIf Settings.LargePrimaryClock And Settings.LargeSecondaryClock Then
                'large primary and secondary clock, timer under both clocks
                DX = X
                DY = LastBottom + 2
                FormatTimer(TargetPanel, DX, DY, SmallWidth)
                ' This and the following branch raise LastBottom because the timer spans both
                ' columns. The Math.Max after the chain keeps the lowest edge in the side-by-side
                ' cases, where the timer may be shorter than the clock next to it.
                LastBottom = TargetPanel.Controls.Item("pnltimer").Bottom
            ElseIf Not Settings.LargePrimaryClock And Not Settings.LargeSecondaryClock Then
                'small primary and secondary clock, timer under both clocks
                DX = X
                DY = LastBottom + 2
                FormatTimer(TargetPanel, DX, DY, SmallWidth)
                LastBottom = TargetPanel.Controls.Item("pnltimer").Bottom
            ElseIf Not Settings.LargePrimaryClock And Settings.LargeSecondaryClock Then
                'small primary clock and large secondary clock timer right under primary clock
                DX = X
                DY = TargetPanel.Controls.Item("pnlPrimaryClock_Small").Bottom + 2
                FormatTimer(TargetPanel, DX, DY, PrimaryWidth)
            End If
            ' For example, a timer at y 6..60 beside a large primary ending at 120 leaves
            ' LastBottom at 120, so the banner still clears the primary clock.
            LastBottom = Math.Max(LastBottom, TargetPanel.Controls.Item("pnltimer").Bottom)
        Else
            TargetPanel.Controls.Item("pnltimer").Visible = False
        End If

        'holiday banner
        Dim showholiday As Boolean = IsSetup Or (Settings.HolidaysEnabled And IsHoliday)
        TargetPanel.Controls.Item("pnlHoliday").Visible = showholiday
        If showholiday Then
            'resize and re-center the holiday banner
            If Settings.ClockArrangement = Arrangement.Horizontal Then
                ' Gives the banner the full two-column width. The width must be set before
                ' FormatHoliday, which measures the name against it.
                TargetPanel.Controls.Item("pnlHoliday").Width = SmallWidth
            Else
                TargetPanel.Controls.Item("pnlHoliday").Width = PrimaryWidth
            End If
            If IsSetup Then
                ' In setup a fixed multi-word string of # runs is laid out instead of a holiday
                ' name, so the preview shows a banner that FormatHoliday may wrap onto two lines.
                FormatHoliday(TargetPanel.Controls.Item("pnlHoliday"), TargetPanel.Controls.Item("pnlHoliday").Controls.Item("lblHoliday"), "###### ###### ##### ### ###")
            Else
                FormatHoliday(TargetPanel.Controls.Item("pnlHoliday"), TargetPanel.Controls.Item("pnlHoliday").Controls.Item("lblHoliday"), HolidayName)
            End If
            DX = X
            DY = LastBottom + 2
            TargetPanel.Controls.Item("pnlHoliday").Location = New Point(DX, DY)
            ' The banner height was set by FormatHoliday, so its Bottom is read only after that
            ' call.
            LastBottom = TargetPanel.Controls.Item("pnlHoliday").Bottom
        End If

        'the form height uses the extended bottom of the larger secondary panel or smaller panel[s]
        DWidth = SmallWidth + X + 4
        DY = LastBottom + 4
        TargetPanel.ClientSize = New Size(DWidth, DY)
    End Sub

    ''' <summary>
    ''' Stacks every visible piece in one column at x = 4, each 2 pixels below the previous piece's
    ''' bottom. The timer and banner are stretched to the large primary clock width, and the panel
    ''' is sized to that column.
    ''' </summary>
    Private Sub FormatVertical(Settings As ProgramSettings, IsSetup As Boolean, IsHoliday As Boolean, HolidayName As String, ByRef TargetPanel As Panel)
        'this is using a fixed setting value for the PADDING in clockpanel
        Dim X As Integer = 4                'internal X-padding
        Dim Y As Integer = 4                'internal Y-padding
        Dim DY As Integer
        Dim LastBottom As Integer
        Dim DWidth As Integer

        ' The column width comes from the large primary panel even when the small primary is
        ' shown, so the timer, banner and panel width do not change with the primary size.
        Dim largeWidth As Integer = TargetPanel.Controls.Item("pnlPrimaryClock_Large").Width   'define for clarity

        'primary clock
        If Settings.LargePrimaryClock Then
            TargetPanel.Controls.Item("pnlPrimaryClock_Large").Visible = True
            TargetPanel.Controls.Item("pnlPrimaryClock_Small").Visible = False
            TargetPanel.Controls.Item("pnlPrimaryClock_Large").Location = New Point(X, Y)
            LastBottom = TargetPanel.Controls.Item("pnlPrimaryClock_Large").Bottom
        Else
            TargetPanel.Controls.Item("pnlPrimaryClock_Large").Visible = False
            TargetPanel.Controls.Item("pnlPrimaryClock_Small").Visible = True
            TargetPanel.Controls.Item("pnlPrimaryClock_Small").Location = New Point(X, Y)
            LastBottom = TargetPanel.Controls.Item("pnlPrimaryClock_Small").Bottom
        End If

        'secondary clock
        If Settings.DisplaySecondaryClock Then
            If Settings.LargeSecondaryClock Then
                'large secondary clock
                TargetPanel.Controls.Item("pnlSecondaryClock_Large").Visible = True
                TargetPanel.Controls.Item("pnlSecondaryClock_Small").Visible = False
                ' Hangs the secondary 2 pixels below whichever primary panel was made visible.
                TargetPanel.Controls.Item("pnlSecondaryClock_Large").Location = New Point(X, LastBottom + 2)
                LastBottom = TargetPanel.Controls.Item("pnlSecondaryClock_Large").Bottom
            Else
                'small secondary clock
                TargetPanel.Controls.Item("pnlSecondaryClock_Large").Visible = False
                TargetPanel.Controls.Item("pnlSecondaryClock_Small").Visible = True
                TargetPanel.Controls.Item("pnlSecondaryClock_Small").Location = New Point(X, LastBottom + 2)
                LastBottom = TargetPanel.Controls.Item("pnlSecondaryClock_Small").Bottom
            End If
        Else
            TargetPanel.Controls.Item("pnlSecondaryClock_Large").Visible = False
            TargetPanel.Controls.Item("pnlSecondaryClock_Small").Visible = False
        End If

        'timer
        TargetPanel.Controls.Item("pnlTimer").Visible = IsSetup Or Settings.TimerEnabled
        If IsSetup Or Settings.TimerEnabled Then
            'take the panel width from the primary clock and the height from whatever's above it
            FormatTimer(TargetPanel, X, LastBottom + 2, largeWidth)
            LastBottom = TargetPanel.Controls.Item("pnlTimer").Bottom
        End If

        Dim showholiday As Boolean = IsSetup Or (Settings.HolidaysEnabled And IsHoliday)
        TargetPanel.Controls.Item("pnlHoliday").Visible = showholiday
        If showholiday Then
            TargetPanel.Controls.Item("pnlHoliday").Location = New Point(X, LastBottom + 2)
            ' The width is set before FormatHoliday runs, because that routine wraps and centers
            ' the name against this width.
            TargetPanel.Controls.Item("pnlHoliday").Width = largeWidth
            If IsSetup Then
                FormatHoliday(TargetPanel.Controls.Item("pnlHoliday"), TargetPanel.Controls.Item("pnlHoliday").Controls.Item("lblHoliday"), "###### ###### ##### ### ###")
            Else
                FormatHoliday(TargetPanel.Controls.Item("pnlHoliday"), TargetPanel.Controls.Item("pnlHoliday").Controls.Item("lblHoliday"), HolidayName)
            End If
            LastBottom = TargetPanel.Controls.Item("pnlHoliday").Bottom
        Else
            TargetPanel.Controls.Item("pnlHoliday").Visible = False
        End If

        'the form height uses the extended bottom of the larger secondary panel or smaller panel[s]
        DWidth = largeWidth + X + 4
        DY = LastBottom + 4
        TargetPanel.ClientSize = New Size(DWidth, DY)
    End Sub

    ''' <summary>
    ''' Measures the name in Arial 16 bold using the label's Graphics. If it is wider than the
    ''' panel, it splits on spaces and tries word prefixes from longest to shortest. The first
    ''' prefix narrower than the panel becomes line one and the remaining words line two. For
    ''' example, "A B C D" tries "A B C" + "D" first, then "A B" + "C D". The second line is never
    ''' measured, so it can still overflow. _name is ByRef, so the wrapped text is written back to
    ''' the caller's variable.
    ''' </summary>
    Private Sub FormatHoliday(ByRef _panel As Panel, ByRef _label As Label, ByRef _name As String)
        'accepts the holiday label and name and formats it the the selected panel
        '  1. short names hang from the top, must be two lines but always center in the displayed box
        '  2. this tries to keep the name as short as possible while ensuring the string pieces are intact

        Dim splitstr As String = ""
        Dim myfont As New Font("Arial", 16, FontStyle.Bold)
        Dim g As Graphics = _label.CreateGraphics
        Dim S As Size = g.MeasureString(_name, myfont).ToSize
        If S.Width > _panel.Width Then
            'if more, add back words until under them until the width is exceeded or adding back the ends meet
            Dim A() As String = Split(_name, " ")
            Dim S1() As String
            Dim S2() As String
            Dim L As Integer = A.Length
            If A.Length > 0 Then
                ' idx is the number of words kept on the first line, starting with all but the
                ' last word.
                For idx As Integer = (L - 1) To 0 Step -1
                    'each pass rebuilds the two arrays and checks the width
                    S1 = System.Array.CreateInstance(GetType(String), idx)
                    S2 = System.Array.CreateInstance(GetType(String), L - idx)
                    System.Array.Copy(A, S1, idx)
                    ' Copies words idx through L-1 into the second-line array.
                    System.Array.Copy(A, idx, S2, 0, A.Length - idx)
                    ' Join without a delimiter argument uses a single space, which rebuilds the
                    ' words as they were split.
                    splitstr = Join(S1)
                    S = g.MeasureString(splitstr, myfont).ToSize
                    ' Only the first line is tested against the panel, and the comparison is
                    ' strict.
                    If S.Width < _panel.Width Then
                        _name = Join(S1) & vbNewLine & Join(S2)
                        Exit For
                    End If
                Next idx
            End If
        End If

        _label.Text = _name
        ' Sizes the label to the final text, including both lines when wrapped, so the banner
        ' height follows the line count.
        _label.Size = g.MeasureString(_name, myfont).ToSize
        ' Leaves 8 pixels of banner height around the label, with the label's top fixed at 1.
        _panel.Height = _label.Height + 8
        ' Centers horizontally with Integer rounding, e.g. (402 - 300) / 2 = 51.
        _label.Location = New Point((_panel.Width - _label.Width) / 2, 1)
        ' The Graphics and Font were created here, so they are released here on every path.
        g.Dispose()
        myfont.Dispose()
    End Sub

    ''' <summary>
    ''' Moves and widens the timer panel, then centers its inner pnltimerControls horizontally, 2
    ''' pixels from its top. For example, W = 200 with a 150-wide control panel gives DX = 25.
    ''' Negative offsets result if W is narrower than the controls.
    ''' </summary>
    Private Sub FormatTimer(ByRef pnl As Panel, X As Integer, Y As Integer, W As Integer)
        pnl.Controls.Item("pnltimer").Location = New Point(X, Y)
        pnl.Controls.Item("pnltimer").Width = W
        'center the control panel below the Zulu HHMM SS lines
        Dim DW As Integer = pnl.Controls.Item("pnltimer").Controls.Item("pnltimerControls").Width
        Dim DX As Integer = (W - DW) / 2
        Dim DY As Integer = 2
        pnl.Controls.Item("pnltimer").Controls.Item("pnltimerControls").Location = New Point(DX, DY)
    End Sub

    ''' <summary>
    ''' Colors follow the zone rather than the position. The primary clock gets the UTC colors and
    ''' the secondary the local colors when the primary zone is UTC; otherwise the pairs are
    ''' swapped. Only the size variant (large or small) currently selected for each clock is
    ''' recolored. The other keeps its previous colors until its size is chosen and the display is
    ''' formatted again.
    ''' </summary>
    Private Sub SetDisplayColors(Settings As ProgramSettings, ByRef _panel As Panel)
        'this "renders" the panel's control background colors
        '  if any yet-to-be-imposed override is more elegant to handle here, it goes here
        If Settings.PrimaryClockTimeZone = TimeZoneType.UTC Then

            If Settings.LargePrimaryClock Then
                _panel.Controls.Item("pnlPrimaryClock_Large").BackColor = Settings.UTCBackColor
                _panel.Controls.Item("pnlPrimaryClock_Large").Controls.Item("txtPrimaryHHMM").ForeColor = Settings.UTCTextColor
                _panel.Controls.Item("pnlPrimaryClock_Large").Controls.Item("txtPrimaryHHMM").BackColor = Settings.UTCBackColor
                _panel.Controls.Item("pnlPrimaryClock_Large").Controls.Item("txtPrimarySS").ForeColor = Settings.UTCTextColor
                _panel.Controls.Item("pnlPrimaryClock_Large").Controls.Item("txtPrimarySS").BackColor = Settings.UTCBackColor
                _panel.Controls.Item("pnlPrimaryClock_Large").Controls.Item("lblPrimaryAbbr").ForeColor = Settings.UTCTextColor
                _panel.Controls.Item("pnlPrimaryClock_Large").Controls.Item("lblPrimaryAbbr").BackColor = Settings.UTCBackColor
                _panel.Controls.Item("pnlPrimaryClock_Large").Controls.Item("lblPrimaryDate").ForeColor = Settings.UTCTextColor
                _panel.Controls.Item("pnlPrimaryClock_Large").Controls.Item("lblPrimaryDate").BackColor = Settings.UTCBackColor
            Else
                _panel.Controls.Item("pnlPrimaryClock_Small").BackColor = Settings.UTCBackColor
                _panel.Controls.Item("pnlPrimaryClock_Small").Controls.Item("lblPrimaryName").ForeColor = Settings.UTCTextColor
                _panel.Controls.Item("pnlPrimaryClock_Small").Controls.Item("lblPrimaryName").BackColor = Settings.UTCBackColor
                _panel.Controls.Item("pnlPrimaryClock_Small").Controls.Item("lblPrimaryDateTime").ForeColor = Settings.UTCTextColor
                _panel.Controls.Item("pnlPrimaryClock_Small").Controls.Item("lblPrimaryDateTime").BackColor = Settings.UTCBackColor
            End If

            ' The secondary panels are colored whether or not DisplaySecondaryClock is set, so a
            ' hidden secondary is already colored when it is turned on.
            If Settings.LargeSecondaryClock Then
                _panel.Controls.Item("pnlSecondaryClock_Large").BackColor = Settings.LocalBackColor
                _panel.Controls.Item("pnlSecondaryClock_Large").Controls.Item("txtSecondaryHHMM").ForeColor = Settings.LocalTextColor
                _panel.Controls.Item("pnlSecondaryClock_Large").Controls.Item("txtSecondaryHHMM").BackColor = Settings.LocalBackColor
                _panel.Controls.Item("pnlSecondaryClock_Large").Controls.Item("txtSecondarySS").ForeColor = Settings.LocalTextColor
                _panel.Controls.Item("pnlSecondaryClock_Large").Controls.Item("txtSecondarySS").BackColor = Settings.LocalBackColor
                _panel.Controls.Item("pnlSecondaryClock_Large").Controls.Item("lblSecondaryAbbr").ForeColor = Settings.LocalTextColor
                _panel.Controls.Item("pnlSecondaryClock_Large").Controls.Item("lblSecondaryAbbr").BackColor = Settings.LocalBackColor
                _panel.Controls.Item("pnlSecondaryClock_Large").Controls.Item("lblSecondaryDate").ForeColor = Settings.LocalTextColor
                _panel.Controls.Item("pnlSecondaryClock_Large").Controls.Item("lblSecondaryDate").BackColor = Settings.LocalBackColor
            Else
                _panel.Controls.Item("pnlSecondaryClock_Small").BackColor = Settings.LocalBackColor
                _panel.Controls.Item("pnlSecondaryClock_Small").Controls.Item("lblSecondaryName").ForeColor = Settings.LocalTextColor
                _panel.Controls.Item("pnlSecondaryClock_Small").Controls.Item("lblSecondaryName").BackColor = Settings.LocalBackColor
                _panel.Controls.Item("pnlSecondaryClock_Small").Controls.Item("lblSecondaryDateTime").ForeColor = Settings.LocalTextColor
                _panel.Controls.Item("pnlSecondaryClock_Small").Controls.Item("lblSecondaryDateTime").BackColor = Settings.LocalBackColor
            End If
        Else
            ' Any primary zone value other than UTC takes this branch and gets the local colors.
            If Settings.LargePrimaryClock Then
                _panel.Controls.Item("pnlPrimaryClock_Large").BackColor = Settings.LocalBackColor
                _panel.Controls.Item("pnlPrimaryClock_Large").Controls.Item("txtPrimaryHHMM").ForeColor = Settings.LocalTextColor
                _panel.Controls.Item("pnlPrimaryClock_Large").Controls.Item("txtPrimaryHHMM").BackColor = Settings.LocalBackColor
                _panel.Controls.Item("pnlPrimaryClock_Large").Controls.Item("txtPrimarySS").ForeColor = Settings.LocalTextColor
                _panel.Controls.Item("pnlPrimaryClock_Large").Controls.Item("txtPrimarySS").BackColor = Settings.LocalBackColor
                _panel.Controls.Item("pnlPrimaryClock_Large").Controls.Item("lblPrimaryAbbr").ForeColor = Settings.LocalTextColor
                _panel.Controls.Item("pnlPrimaryClock_Large").Controls.Item("lblPrimaryAbbr").BackColor = Settings.LocalBackColor
                _panel.Controls.Item("pnlPrimaryClock_Large").Controls.Item("lblPrimaryDate").ForeColor = Settings.LocalTextColor
                _panel.Controls.Item("pnlPrimaryClock_Large").Controls.Item("lblPrimaryDate").BackColor = Settings.LocalBackColor
            Else
                _panel.Controls.Item("pnlPrimaryClock_Small").BackColor = Settings.LocalBackColor
                _panel.Controls.Item("pnlPrimaryClock_Small").Controls.Item("lblPrimaryName").ForeColor = Settings.LocalTextColor
                _panel.Controls.Item("pnlPrimaryClock_Small").Controls.Item("lblPrimaryName").BackColor = Settings.LocalBackColor
                _panel.Controls.Item("pnlPrimaryClock_Small").Controls.Item("lblPrimaryDateTime").ForeColor = Settings.LocalTextColor
                _panel.Controls.Item("pnlPrimaryClock_Small").Controls.Item("lblPrimaryDateTime").BackColor = Settings.LocalBackColor
            End If

            If Settings.LargeSecondaryClock Then
                _panel.Controls.Item("pnlSecondaryClock_Large").BackColor = Settings.UTCBackColor
                _panel.Controls.Item("pnlSecondaryClock_Large").Controls.Item("txtSecondaryHHMM").ForeColor = Settings.UTCTextColor
                _panel.Controls.Item("pnlSecondaryClock_Large").Controls.Item("txtSecondaryHHMM").BackColor = Settings.UTCBackColor
                _panel.Controls.Item("pnlSecondaryClock_Large").Controls.Item("txtSecondarySS").ForeColor = Settings.UTCTextColor
                _panel.Controls.Item("pnlSecondaryClock_Large").Controls.Item("txtSecondarySS").BackColor = Settings.UTCBackColor
                _panel.Controls.Item("pnlSecondaryClock_Large").Controls.Item("lblSecondaryAbbr").ForeColor = Settings.UTCTextColor
                _panel.Controls.Item("pnlSecondaryClock_Large").Controls.Item("lblSecondaryAbbr").BackColor = Settings.UTCBackColor
                _panel.Controls.Item("pnlSecondaryClock_Large").Controls.Item("lblSecondaryDate").ForeColor = Settings.UTCTextColor
                _panel.Controls.Item("pnlSecondaryClock_Large").Controls.Item("lblSecondaryDate").BackColor = Settings.UTCBackColor
            Else
                _panel.Controls.Item("pnlSecondaryClock_Small").BackColor = Settings.UTCBackColor
                _panel.Controls.Item("pnlSecondaryClock_Small").Controls.Item("lblSecondaryName").ForeColor = Settings.UTCTextColor
                _panel.Controls.Item("pnlSecondaryClock_Small").Controls.Item("lblSecondaryName").BackColor = Settings.UTCBackColor
                _panel.Controls.Item("pnlSecondaryClock_Small").Controls.Item("lblSecondaryDateTime").ForeColor = Settings.UTCTextColor
                _panel.Controls.Item("pnlSecondaryClock_Small").Controls.Item("lblSecondaryDateTime").BackColor = Settings.UTCBackColor
            End If
        End If
        ' The holiday banner and its label always take the federal holiday colors, regardless of
        ' which zone either clock shows.
        _panel.Controls.Item("pnlHoliday").BackColor = Settings.FederalHolidayBackColor
        _panel.Controls.Item("pnlHoliday").Controls.Item("lblHoliday").BackColor = Settings.FederalHolidayBackColor
        _panel.Controls.Item("pnlHoliday").Controls.Item("lblHoliday").ForeColor = Settings.FederalHolidayTextColor
    End Sub

End Module
