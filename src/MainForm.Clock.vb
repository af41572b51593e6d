' Runs an alarm-clock form. UpdateClock refreshes the date, time and status labels and marks
' certain calendar dates in red. When alarms are switched on, it calls RingAlarm if the current
' time equals a selected alarm time on a day whose checkbox is ticked. RingAlarm stops any
' playback, starts a sound or the radio, arms timers and restores screen brightness if it had been
' dimmed to 1. RefreshLayout enables controls to match the alarm switch, may dim the screen to 1,
' and sizes the clock fonts by screen orientation and panel expansion. The fields _skipToday,
' _brightness, _alarmMinutesLeft, _mayRepeat and _alarmMuted carry state between these handlers,
' and colour and alarm-time changes are saved to SettingsStore.Default at once.
Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds a Windows Media Player COM object; declaring it WithEvents lets methods of this class
    ''' attach to its events through Handles clauses.
    ''' </summary>
    Friend WithEvents _mediaPlayer As WMPLib.WindowsMediaPlayer

    ''' <summary>
    ''' Recomputes every clock label on each call and is the only place in this file that decides
    ''' whether RingAlarm runs, so how often it is raised sets how precisely the alarm time is
    ''' matched. All work after the day-name lookup sits in one Try with an empty Catch, so any
    ''' exception silently skips the remaining label updates for that call.
    ''' </summary>
    Private Sub UpdateClock(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dayOfWeek As Integer
        Dim dayMonth, dayName, firstAlarm, secondAlarm As String
        Dim month As Integer = DateAndTime.Now.Month
        ' Built with year 1 and day 1, so only its month reflects the current date; the year shown
        ' on the date label is appended separately from Now.Year.
        Dim firstOfMonth As New DateTime(1, month, 1)
        ' Gives dayName a value before the chain below, so it still has one if no branch matches.
        dayName = StringLookup.jk("")
        ' Weekday with Sunday as the first day returns 1 for Sunday through 7 for Saturday, which
        ' are the same numbers as the FirstDayOfWeek members compared against below.
        dayOfWeek = Weekday(Date.Now.Date, FirstDayOfWeek.Sunday)
        If dayOfWeek = FirstDayOfWeek.Sunday Then
            dayName = StringLookup.jk("")
        End If
        If dayOfWeek = FirstDayOfWeek.Monday Then
            dayName = StringLookup.jk("")
        End If
        If dayOfWeek = FirstDayOfWeek.Tuesday Then
            dayName = StringLookup.jk("")
        End If
        If dayOfWeek = FirstDayOfWeek.Wednesday Then
            dayName = StringLookup.jk("")
        End If
        If dayOfWeek = FirstDayOfWeek.Thursday Then
            dayName = StringLookup.jk("")
        End If
        If dayOfWeek = FirstDayOfWeek.Friday Then
            dayName = StringLookup.jk("")
        End If
        If dayOfWeek = FirstDayOfWeek.Saturday Then
            dayName = StringLookup.jk("")
        End If
        Try
            ' Day and month are joined as text without padding, so 5 December gives "512" and 25
            ' March gives "253"; the Case values below are compared against this string.
            dayMonth = DateTime.Now.Day & DateTime.Now.Month
            ' With CheckBoxX12 cleared, the skip flag is reset on every call, so a listed date can
            ' suppress alarms only while that box is ticked. While it is ticked, a non-matching
            ' date leaves _skipToday as it was.
            If CheckBoxX12.Checked = False Then _skipToday = False
            ' Every listed date shows upper-cased text on a red label and, with CheckBoxX12
            ' ticked, sets _skipToday so the alarm checks further down do not ring that day.
            Select Case dayMonth
                Case StringLookup.jk(ChrW(14) & ChrW(14))
                    LabelX1.Text = UCase(StringLookup.jk(""))
                    LabelX1.BackColor = Color.Red
                    If CheckBoxX12.Checked = True Then _skipToday = True
                Case StringLookup.jk(ChrW(13) & ChrW(14))
                    LabelX1.Text = UCase(StringLookup.jk(""))
                    LabelX1.BackColor = Color.Red
                    If CheckBoxX12.Checked = True Then _skipToday = True
                Case StringLookup.jk(ChrW(12) & ChrW(14))
                    LabelX1.Text = UCase(StringLookup.jk(""))
                    LabelX1.BackColor = Color.Red
                    If CheckBoxX12.Checked = True Then _skipToday = True
                Case StringLookup.jk(ChrW(11) & ChrW(14))
                    LabelX1.Text = UCase(StringLookup.jk(""))
                    LabelX1.BackColor = Color.Red
                    If CheckBoxX12.Checked = True Then _skipToday = True
                Case StringLookup.jk(ChrW(10) & ChrW(14))
                    LabelX1.Text = UCase(StringLookup.jk(""))
                    LabelX1.BackColor = Color.Red
                    If CheckBoxX12.Checked = True Then _skipToday = True
                Case StringLookup.jk(ChrW(9) & ChrW(14))
                    LabelX1.Text = UCase(StringLookup.jk(""))
                    LabelX1.BackColor = Color.Red
                    If CheckBoxX12.Checked = True Then _skipToday = True
                Case StringLookup.jk(ChrW(8) & ChrW(14))
                    LabelX1.Text = UCase(StringLookup.jk(""))
                    LabelX1.BackColor = Color.Red
                    If CheckBoxX12.Checked = True Then _skipToday = True
                Case StringLookup.jk(ChrW(7) & ChrW(14))
                    LabelX1.Text = UCase(StringLookup.jk(""))
                    LabelX1.BackColor = Color.Red
                    If CheckBoxX12.Checked = True Then _skipToday = True
                Case StringLookup.jk(ChrW(13) & ChrW(12) & ChrW(13))
                    LabelX1.Text = UCase(StringLookup.jk(""))
                    LabelX1.BackColor = Color.Red
                    If CheckBoxX12.Checked = True Then _skipToday = True
                Case StringLookup.jk(ChrW(7) & ChrW(12))
                    LabelX1.Text = UCase(StringLookup.jk(""))
                    LabelX1.BackColor = Color.Red
                    If CheckBoxX12.Checked = True Then _skipToday = True
                Case StringLookup.jk(ChrW(14) & ChrW(10))
                    LabelX1.Text = UCase(StringLookup.jk(""))
                    LabelX1.BackColor = Color.Red
                    If CheckBoxX12.Checked = True Then _skipToday = True
                Case StringLookup.jk(ChrW(6) & ChrW(10))
                    LabelX1.Text = UCase(StringLookup.jk(""))
                    LabelX1.BackColor = Color.Red
                    If CheckBoxX12.Checked = True Then _skipToday = True
                Case StringLookup.jk(ChrW(14) & ChrW(13) & ChrW(9))
                    LabelX1.Text = UCase(StringLookup.jk(""))
                    LabelX1.BackColor = Color.Red
                    If CheckBoxX12.Checked = True Then _skipToday = True
                Case StringLookup.jk(ChrW(11) & ChrW(14) & ChrW(14))
                    LabelX1.Text = UCase(StringLookup.jk(""))
                    LabelX1.BackColor = Color.Red
                    If CheckBoxX12.Checked = True Then _skipToday = True
                ' Any other date returns the label to a black background with the default text.
                Case Else
                    LabelX1.Text = StringLookup.jk("")
                    LabelX1.BackColor = Color.Black
            End Select

            ' SwitchButton2 is the master alarm switch; when it is off, the alarm labels are not
            ' refreshed and no alarm can ring.
            If SwitchButton2.Value = True Then
                firstAlarm = TimeSelector1.SelectedTime.ToString
                secondAlarm = TimeSelector2.SelectedTime.ToString
                LabelX14.Text = firstAlarm
                ' CheckBoxX10 turns on the second alarm; when it is cleared, the second label is
                ' blanked and only the first time is checked.
                If CheckBoxX10.Checked = True Then
                    LabelX13.Text = secondAlarm
                Else
                    LabelX13.Text = StringLookup.jk("")
                End If

                ' Each day uses its own checkbox: CheckBoxX8 for Sunday, then CheckBoxX2 through
                ' CheckBoxX7 for Monday through Saturday. An unticked day never rings.
                Select Case dayOfWeek
                    Case FirstDayOfWeek.Sunday
                        If CheckBoxX8.Checked = True Then
                            If CheckBoxX10.Checked = True Then
                                ' Or evaluates both CDate calls, so a second-alarm string that
                                ' CDate cannot parse throws here and ends the whole update in the
                                ' Catch. RingAlarm runs only when TimeOfDay equals a parsed time
                                ' exactly.
                                If TimeOfDay = CDate(firstAlarm) Or TimeOfDay = CDate(secondAlarm) Then
                                    If _skipToday <> True Then
                                        RingAlarm()
                                    End If
                                End If
                            Else
                                If TimeOfDay = CDate(firstAlarm) Then
                                    If _skipToday <> True Then
                                        RingAlarm()
                                    End If
                                End If
                            End If
                        End If
                    Case FirstDayOfWeek.Monday
                        If CheckBoxX2.Checked = True Then
                            If CheckBoxX10.Checked = True Then
                                If TimeOfDay = CDate(firstAlarm) Or TimeOfDay = CDate(secondAlarm) Then
                                    If _skipToday <> True Then
                                        RingAlarm()
                                    End If
                                End If
                            Else
                                If TimeOfDay = CDate(firstAlarm) Then
                                    If _skipToday <> True Then
                                        RingAlarm()
                                    End If
                                End If
                            End If
                        End If
                    Case FirstDayOfWeek.Tuesday
                        If CheckBoxX3.Checked = True Then
                            If CheckBoxX10.Checked = True Then
                                If TimeOfDay = CDate(firstAlarm) Or TimeOfDay = CDate(secondAlarm) Then
                                    If _skipToday <> True Then
                                        RingAlarm()
                                    End If
                                End If
                            Else
                                If TimeOfDay = CDate(firstAlarm) Then
                                    If _skipToday <> True Then
                                        RingAlarm()
                                    End If
                                End If
                            End If
                        End If
                    Case FirstDayOfWeek.Wednesday
                        If CheckBoxX4.Checked = True Then
                            If CheckBoxX10.Checked = True Then
                                If TimeOfDay = CDate(firstAlarm) Or TimeOfDay = CDate(secondAlarm) Then
                                    If _skipToday <> True Then
                                        RingAlarm()
                                    End If
                                End If
                            Else
                                If TimeOfDay = CDate(firstAlarm) Then
                                    If _skipToday <> True Then
                                        RingAlarm()
                                    End If
                                End If
                            End If
                        End If
                    Case FirstDayOfWeek.Thursday
                        If CheckBoxX5.Checked = True Then
                            If CheckBoxX10.Checked = True Then
                                If TimeOfDay = CDate(firstAlarm) Or TimeOfDay = CDate(secondAlarm) Then
                                    If _skipToday <> True Then
                                        RingAlarm()
                                    End If
                                End If
                            Else
                                If TimeOfDay = CDate(firstAlarm) Then
                                    If _skipToday <> True Then
                                        RingAlarm()
                                    End If
                                End If
                            End If
                        End If
                    Case FirstDayOfWeek.Friday
                        If CheckBoxX6.Checked = True Then
                            If CheckBoxX10.Checked = True Then
                                If TimeOfDay = CDate(firstAlarm) Or TimeOfDay = CDate(secondAlarm) Then
                                    If _skipToday <> True Then
                                        RingAlarm()
                                    End If
                                End If
                            Else
                                If TimeOfDay = CDate(firstAlarm) Then
                                    If _skipToday <> True Then
                                        RingAlarm()
                                    End If
                                End If
                            End If
                        End If
                    Case FirstDayOfWeek.Saturday
                        If CheckBoxX7.Checked = True Then
                            If CheckBoxX10.Checked = True Then
                                If TimeOfDay = CDate(firstAlarm) Or TimeOfDay = CDate(secondAlarm) Then
                                    If _skipToday <> True Then
                                        RingAlarm()
                                    End If
                                End If
                            Else
                                If TimeOfDay = CDate(firstAlarm) Then
                                    If _skipToday <> True Then
                                        RingAlarm()
                                    End If
                                End If
                            End If
                        End If
                End Select
            End If

            ' Assembles the upper-cased date line: the day name, the day number, the month text
            ' from formatting firstOfMonth, and the current year, with separators taken from
            ' StringLookup.jk.
            LabelX7.Text = UCase(dayName & StringLookup.jk(ChrW(31)) & DateTime.Now.Day & StringLookup.jk(ChrW(31) & ChrW(31)) & firstOfMonth.ToString(StringLookup.jk("rrrr")) & StringLookup.jk(ChrW(31)) & DateAndTime.Now.Year)
            ' CheckBoxX9 picks the long time format; when it is cleared, the short format is used
            ' instead.
            If CheckBoxX9.Checked = True Then
                LabelX3.Text = DateAndTime.Now.ToLongTimeString
            End If
            If CheckBoxX9.Checked = False Then
                LabelX3.Text = DateAndTime.Now.ToShortTimeString
            End If
            ' Shows both playback status sources each time, so these labels lag the players by at
            ' most one call.
            LabelX8.Text = PlaybackHelper.Status

            LabelX9.Text = Player.status
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Public entry point that starts the radio through the same handler the form uses, passing
    ''' Nothing for sender and event arguments.
    ''' </summary>
    Public Sub PlayRadio()
        PlaySelectedRadio(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Starts the alarm output and the timers that follow it; it is reached only from UpdateClock.
    ''' </summary>
    Private Sub RingAlarm()
        Try
            ' Stops both the melody helper and the media player first, so a running sound or
            ' stream does not overlap the alarm.
            PlaybackHelper.StopMelody()
            Player.controls.stop()
            ' With CheckBoxX1 ticked, the selected sound always plays and KeepPlaying is set to 0.
            ' Otherwise, SwitchButton1 chooses between the sound (off) and the radio (on).
            If CheckBoxX1.Checked = True Then
                PlaySelectedSound(Nothing, Nothing)
                PlaybackHelper.KeepPlaying = 0
            Else
                If SwitchButton1.Value = False Then
                    PlaySelectedSound(Nothing, Nothing)
                Else
                    PlaySelectedRadio(Nothing, Nothing)
                End If
            End If
            Timer3.Enabled = True
            ' The minute count comes from TextBoxX3 minus one, so "10" gives 9. Text that cannot
            ' be converted to Integer throws, and the Catch then only resets brightness, so
            ' Timer5, _mayRepeat and Timer8 are not set.
            _alarmMinutesLeft = CType(TextBoxX3.Text, Integer) - 1
            Timer5.Dispose()
            ' 60000 ms is one minute between Timer5 ticks.
            Timer5.Interval = 60000
            Timer5.Enabled = True
            _mayRepeat = 1
            ' A brightness of 1 is the dimmed value set by RefreshLayout; only that value is
            ' raised to 70, so other brightness levels are left alone.
            If _brightness = 1 Then
                _brightness = 70
                SetScreenBrightness(_brightness)
            End If
            Timer8.Enabled = True

        Catch ex As Exception
            ' On any failure above, brightness is forced to 70 whatever its previous value.
            _brightness = 70
            SetScreenBrightness(_brightness)
        End Try
    End Sub
    ''' <summary>
    ''' Empty handler; attaching it to an event has no effect.
    ''' </summary>
    Private Sub DoNothing(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Sizes fonts according to expandablePanel1, regardless of which panel raised the event.
    ''' </summary>
    Private Sub ApplyFontsForExpansion(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs)
        ApplyFontsForExpansion(expandablePanel1.Expanded)
    End Sub
    ''' <summary>
    ''' Sizes fonts according to expandablePanel4, regardless of which panel raised the event.
    ''' </summary>
    Private Sub OnPanelExpandedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs)
        ApplyFontsForExpansion(expandablePanel4.Expanded)
    End Sub
    ''' <summary>
    ''' Sets the clock, date and LabelX11 fonts from the expansion state and the saved font choice
    ''' srift, which is passed to FontFactory.Create along with the size. Any exception leaves the
    ''' fonts as they were.
    ''' </summary>
    Private Sub ApplyFontsForExpansion(ByVal expanded As Boolean)
        Try
            If expanded Then
                ' When expanded, the clock font is 90 for srift 0, 2, 4 and any unlisted value, 80
                ' for 8, and 70 for 9 and 10.
                Select Case SettingsStore.Default.srift
                    Case 0
                        LabelX3.Font = FontFactory.Create(90, FontStyle.Regular, SettingsStore.Default.srift)
                    Case 2
                        LabelX3.Font = FontFactory.Create(90, FontStyle.Regular, SettingsStore.Default.srift)
                    Case 4
                        LabelX3.Font = FontFactory.Create(90, FontStyle.Regular, SettingsStore.Default.srift)
                    Case 8
                        LabelX3.Font = FontFactory.Create(80, FontStyle.Regular, SettingsStore.Default.srift)
                    Case 9
                        LabelX3.Font = FontFactory.Create(70, FontStyle.Regular, SettingsStore.Default.srift)
                    Case 10
                        LabelX3.Font = FontFactory.Create(70, FontStyle.Regular, SettingsStore.Default.srift)
                    Case Else
                        LabelX3.Font = FontFactory.Create(90, FontStyle.Regular, SettingsStore.Default.srift)

                End Select
                ' Expanded layout uses 18 for the date and 12 for LabelX11; the collapsed layout
                ' below uses 24 and 16.
                LabelX7.Font = FontFactory.Create(18, FontStyle.Regular, SettingsStore.Default.srift)
                LabelX11.Font = FontFactory.Create(12, FontStyle.Regular, SettingsStore.Default.srift)

            Else
                ' When collapsed, the sizes are larger: 130 for srift 2, 190 for 4, 110 for 9, and
                ' 140 for 8, 10 and any other value.
                Select Case SettingsStore.Default.srift
                    Case 2
                        LabelX3.Font = FontFactory.Create(130, FontStyle.Regular, SettingsStore.Default.srift)
                    Case 4
                        LabelX3.Font = FontFactory.Create(190, FontStyle.Regular, SettingsStore.Default.srift)
                    Case 8
                        LabelX3.Font = FontFactory.Create(140, FontStyle.Regular, SettingsStore.Default.srift)
                    Case 9
                        LabelX3.Font = FontFactory.Create(110, FontStyle.Regular, SettingsStore.Default.srift)
                    Case 10
                        LabelX3.Font = FontFactory.Create(140, FontStyle.Regular, SettingsStore.Default.srift)
                    Case Else
                        LabelX3.Font = FontFactory.Create(140, FontStyle.Regular, SettingsStore.Default.srift)
                End Select
                LabelX7.Font = FontFactory.Create(24, FontStyle.Regular, SettingsStore.Default.srift)
                LabelX11.Font = FontFactory.Create(16, FontStyle.Regular, SettingsStore.Default.srift)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Applies the picked colour to four display labels and persists it immediately, so it is saved
    ''' even if the form closes without another save.
    ''' </summary>
    Private Sub OnColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _displayColor = ColorPalettePicker1.SelectedColor
        LabelX3.ForeColor = _displayColor
        LabelX7.ForeColor = _displayColor
        LabelX9.ForeColor = _displayColor
        LabelX11.ForeColor = _displayColor
        SettingsStore.Default.colors = _displayColor
        SettingsStore.Default.Save()
    End Sub
    ''' <summary>
    ''' Saves both alarm times whenever either one changes. The panel title and LabelX14 show only
    ''' the first time, and the panel is collapsed after a pick.
    ''' </summary>
    Private Sub OnTimeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        expandablePanel2.TitleText = TimeSelector1.SelectedTime.ToString
        expandablePanel2.Expanded = False
        LabelX14.Text = TimeSelector1.SelectedTime.ToString
        SettingsStore.Default.budite2 = TimeSelector2.SelectedTime
        SettingsStore.Default.budite = TimeSelector1.SelectedTime
        SettingsStore.Default.Save()
    End Sub
    ''' <summary>
    ''' Syncs control states and fonts with the current settings and screen, and derives _alarmMuted
    ''' from the player status.
    ''' </summary>
    Private Sub RefreshLayout(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' When the master alarm switch is off, the alarm-time panels and the sound/radio switch
        ' are disabled, so their values cannot be changed.
        If SwitchButton2.Value = False Then
            ExpandablePanel5.Enabled = False
            expandablePanel2.Enabled = False
            ExpandablePanel6.Enabled = False
            SwitchButton1.Enabled = False
        Else
            expandablePanel2.Enabled = True
            ExpandablePanel5.Enabled = True
            ExpandablePanel6.Enabled = True
            SwitchButton1.Enabled = True
        End If
        ' With hortemno set, the screen is dimmed to brightness 1 only when the long time string
        ' equals one of three looked-up values and the window state's name matches one of two
        ' looked-up names. RingAlarm later restores 70 from that value.
        If SettingsStore.Default.hortemno = True Then
            If DateTime.Now.ToLongTimeString = StringLookup.jk("") Or DateTime.Now.ToLongTimeString = StringLookup.jk("") Or DateTime.Now.ToLongTimeString = StringLookup.jk("") Then
                If WindowState.ToString = StringLookup.jk("r^GVRVEZ[") Or WindowState.ToString = StringLookup.jk("qPMR^S") Then
                    _brightness = 1
                    SetScreenBrightness(_brightness)
                End If
            End If

        End If

        ' A portrait screen (width less than height) uses fixed font sizes: 24/10/8 if either
        ' panel is expanded, otherwise 70/14/14.
        If Screen.PrimaryScreen.Bounds.Width < Screen.PrimaryScreen.Bounds.Height Then
            If expandablePanel1.Expanded = True Or expandablePanel4.Expanded = True Then
                LabelX3.Font = FontFactory.Create(24, FontStyle.Regular, SettingsStore.Default.srift)
                LabelX7.Font = FontFactory.Create(10, FontStyle.Regular, SettingsStore.Default.srift)
                LabelX11.Font = FontFactory.Create(8, FontStyle.Regular, SettingsStore.Default.srift)
            Else
                LabelX3.Font = FontFactory.Create(70, FontStyle.Regular, SettingsStore.Default.srift)
                LabelX7.Font = FontFactory.Create(14, FontStyle.Regular, SettingsStore.Default.srift)
                LabelX11.Font = FontFactory.Create(14, FontStyle.Regular, SettingsStore.Default.srift)
            End If
        Else
            ' In landscape, a collapsed expandablePanel4 triggers sizing by expandablePanel1's
            ' state, and a collapsed expandablePanel1 triggers sizing by expandablePanel4's state.
            ' When both are collapsed, both calls apply the collapsed sizes. When both are
            ' expanded, neither runs and the fonts are left unchanged.
            If expandablePanel4.Expanded = False Then ApplyFontsForExpansion(Nothing, Nothing)
            If expandablePanel1.Expanded = False Then OnPanelExpandedChanged(Nothing, Nothing)

        End If
        ' _alarmMuted is recomputed on every call from a Like pattern match against the player
        ' status, so it follows the player rather than holding a user choice.
        If Player.status Like StringLookup.jk("") Then
            _alarmMuted = True
        Else
            _alarmMuted = False
        End If
        ' The second time selector is editable only while the second alarm is enabled, matching
        ' the CheckBoxX10 check in UpdateClock.
        If CheckBoxX10.Checked = True Then
            TimeSelector2.Enabled = True
        Else
            TimeSelector2.Enabled = False
        End If
    End Sub

End Class
