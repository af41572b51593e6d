Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents _mediaPlayer As WMPLib.WindowsMediaPlayer

    Private Sub UpdateClock(ByVal g As System.Object, ByVal h As System.EventArgs)
        Dim m As Integer
        Dim n, o, r, s, t As String
        Dim v As Integer = DateAndTime.Now.Month
        Dim q As New DateTime(1, v, 1)
        o = StringLookup.jk("")
        m = Weekday(Date.Now.Date, FirstDayOfWeek.Sunday)
        If m = 1 Then
            o = StringLookup.jk("")
        End If
        If m = 2 Then
            o = StringLookup.jk("")
        End If
        If m = 3 Then
            o = StringLookup.jk("")
        End If
        If m = 4 Then
            o = StringLookup.jk("")
        End If
        If m = 5 Then
            o = StringLookup.jk("")
        End If
        If m = 6 Then
            o = StringLookup.jk("")
        End If
        If m = 7 Then
            o = StringLookup.jk("")
        End If
        Try
            n = DateTime.Now.Day & DateTime.Now.Month
            If oi.Checked = False Then _alertPending = False
            Select Case n
                Case StringLookup.jk(ChrW(14) & ChrW(14))
                    ok.Text = UCase(StringLookup.jk(""))
                    ok.BackColor = Color.Red
                    If oi.Checked = True Then _alertPending = True
                Case StringLookup.jk(ChrW(13) & ChrW(14))
                    ok.Text = UCase(StringLookup.jk(""))
                    ok.BackColor = Color.Red
                    If oi.Checked = True Then _alertPending = True
                Case StringLookup.jk(ChrW(12) & ChrW(14))
                    ok.Text = UCase(StringLookup.jk(""))
                    ok.BackColor = Color.Red
                    If oi.Checked = True Then _alertPending = True
                Case StringLookup.jk(ChrW(11) & ChrW(14))
                    ok.Text = UCase(StringLookup.jk(""))
                    ok.BackColor = Color.Red
                    If oi.Checked = True Then _alertPending = True
                Case StringLookup.jk(ChrW(10) & ChrW(14))
                    ok.Text = UCase(StringLookup.jk(""))
                    ok.BackColor = Color.Red
                    If oi.Checked = True Then _alertPending = True
                Case StringLookup.jk(ChrW(9) & ChrW(14))
                    ok.Text = UCase(StringLookup.jk(""))
                    ok.BackColor = Color.Red
                    If oi.Checked = True Then _alertPending = True
                Case StringLookup.jk(ChrW(8) & ChrW(14))
                    ok.Text = UCase(StringLookup.jk(""))
                    ok.BackColor = Color.Red
                    If oi.Checked = True Then _alertPending = True
                Case StringLookup.jk(ChrW(7) & ChrW(14))
                    ok.Text = UCase(StringLookup.jk(""))
                    ok.BackColor = Color.Red
                    If oi.Checked = True Then _alertPending = True
                Case StringLookup.jk(ChrW(13) & ChrW(12) & ChrW(13))
                    ok.Text = UCase(StringLookup.jk(""))
                    ok.BackColor = Color.Red
                    If oi.Checked = True Then _alertPending = True
                Case StringLookup.jk(ChrW(7) & ChrW(12))
                    ok.Text = UCase(StringLookup.jk(""))
                    ok.BackColor = Color.Red
                    If oi.Checked = True Then _alertPending = True
                Case StringLookup.jk(ChrW(14) & ChrW(10))
                    ok.Text = UCase(StringLookup.jk(""))
                    ok.BackColor = Color.Red
                    If oi.Checked = True Then _alertPending = True
                Case StringLookup.jk(ChrW(6) & ChrW(10))
                    ok.Text = UCase(StringLookup.jk(""))
                    ok.BackColor = Color.Red
                    If oi.Checked = True Then _alertPending = True
                Case StringLookup.jk(ChrW(14) & ChrW(13) & ChrW(9))
                    ok.Text = UCase(StringLookup.jk(""))
                    ok.BackColor = Color.Red
                    If oi.Checked = True Then _alertPending = True
                Case StringLookup.jk(ChrW(11) & ChrW(14) & ChrW(14))
                    ok.Text = UCase(StringLookup.jk(""))
                    ok.BackColor = Color.Red
                    If oi.Checked = True Then _alertPending = True
                Case Else
                    ok.Text = StringLookup.jk("")
                    ok.BackColor = Color.Black
            End Select

            If nm.Value = True Then
                r = lh.SelectedTime.ToString
                s = oL.SelectedTime.ToString
                [oN].Text = r
                If [on].Checked = True Then
                    oK.Text = s
                Else
                    oK.Text = StringLookup.jk("")
                End If

                Select Case m
                    Case 1  'Sunday
                        If nu.Checked = True Then
                            If [on].Checked = True Then
                                If TimeOfDay = CDate(r) Or TimeOfDay = CDate(s) Then
                                    If _alertPending <> True Then
                                        RestartCountdown()
                                    End If
                                End If
                            Else
                                If TimeOfDay = CDate(r) Then
                                    If _alertPending <> True Then
                                        RestartCountdown()
                                    End If
                                End If
                            End If
                        End If
                    Case 2  'Monday
                        If li.Checked = True Then
                            If [on].Checked = True Then
                                If TimeOfDay = CDate(r) Or TimeOfDay = CDate(s) Then
                                    If _alertPending <> True Then
                                        RestartCountdown()
                                    End If
                                End If
                            Else
                                If TimeOfDay = CDate(r) Then
                                    If _alertPending <> True Then
                                        RestartCountdown()
                                    End If
                                End If
                            End If
                        End If
                    Case 3  'Tueday
                        If ll.Checked = True Then
                            If [on].Checked = True Then
                                If TimeOfDay = CDate(r) Or TimeOfDay = CDate(s) Then
                                    If _alertPending <> True Then
                                        RestartCountdown()
                                    End If
                                End If
                            Else
                                If TimeOfDay = CDate(r) Then
                                    If _alertPending <> True Then
                                        RestartCountdown()
                                    End If
                                End If
                            End If
                        End If
                    Case 4  'Wed
                        If nv.Checked = True Then
                            If [on].Checked = True Then
                                If TimeOfDay = CDate(r) Or TimeOfDay = CDate(s) Then
                                    If _alertPending <> True Then
                                        RestartCountdown()
                                    End If
                                End If
                            Else
                                If TimeOfDay = CDate(r) Then
                                    If _alertPending <> True Then
                                        RestartCountdown()
                                    End If
                                End If
                            End If
                        End If
                    Case 5
                        If lk.Checked = True Then
                            If [on].Checked = True Then
                                If TimeOfDay = CDate(r) Or TimeOfDay = CDate(s) Then
                                    If _alertPending <> True Then
                                        RestartCountdown()
                                    End If
                                End If
                            Else
                                If TimeOfDay = CDate(r) Then
                                    If _alertPending <> True Then
                                        RestartCountdown()
                                    End If
                                End If
                            End If
                        End If
                    Case 6
                        If nw.Checked = True Then
                            If [on].Checked = True Then
                                If TimeOfDay = CDate(r) Or TimeOfDay = CDate(s) Then
                                    If _alertPending <> True Then
                                        RestartCountdown()
                                    End If
                                End If
                            Else
                                If TimeOfDay = CDate(r) Then
                                    If _alertPending <> True Then
                                        RestartCountdown()
                                    End If
                                End If
                            End If
                        End If
                    Case 7
                        If nx.Checked = True Then
                            If [on].Checked = True Then
                                If TimeOfDay = CDate(r) Or TimeOfDay = CDate(s) Then
                                    If _alertPending <> True Then
                                        RestartCountdown()
                                    End If
                                End If
                            Else
                                If TimeOfDay = CDate(r) Then
                                    If _alertPending <> True Then
                                        RestartCountdown()
                                    End If
                                End If
                            End If
                        End If
                End Select
            End If

            lF.Text = UCase(o & StringLookup.jk(ChrW(31)) & DateTime.Now.Day & StringLookup.jk(ChrW(31) & ChrW(31)) & q.ToString(StringLookup.jk("rrrr")) & StringLookup.jk(ChrW(31)) & DateAndTime.Now.Year)
            If nr.Checked = True Then
                nN.Text = DateAndTime.Now.ToLongTimeString
            End If
            If nr.Checked = False Then
                nN.Text = DateAndTime.Now.ToShortTimeString
            End If
            nh.Text = PlaybackHelper.g

            mJ.Text = cl.status
        Catch ex As Exception

        End Try
    End Sub
    Public Sub ReloadDisplay()
        PlaySelectedRadio(Nothing, Nothing)
    End Sub
    Private Sub RestartCountdown()
        Try
            PlaybackHelper.jf()
            cl.controls.stop()
            If mw.Checked = True Then
                PlaySelectedSound(Nothing, Nothing)
                PlaybackHelper.cr = 0
            Else
                If mz.Value = False Then
                    PlaySelectedSound(Nothing, Nothing)
                Else
                    PlaySelectedRadio(Nothing, Nothing)
                End If
            End If
            ns.Enabled = True
            _elapsedSeconds = CType(mB.Text, Integer) - 1
            [my].Dispose()
            [my].Interval = 60000
            [my].Enabled = True
            _cycleIndex = 1
            If _alarmState = 1 Then
                _alarmState = 70
                InvokeWmiStatusMethod(_alarmState)
            End If
            oj.Enabled = True

        Catch ex As Exception
            _alarmState = 70
            InvokeWmiStatusMethod(_alarmState)
        End Try
    End Sub
    Private Sub DoNothing(ByVal g As System.Object, ByVal h As System.EventArgs)

    End Sub
    Private Sub ApplyFontsForExpansion(ByVal g As System.Object, ByVal h As DevComponents.DotNetBar.ExpandedChangeEventArgs)
        Try
            If lG.Expanded Then
                Select Case SettingsStore.bc.srift
                    Case 0
                        nN.Font = FontFactory.r(90, FontStyle.Regular, SettingsStore.bc.srift)
                    Case 2
                        nN.Font = FontFactory.r(90, FontStyle.Regular, SettingsStore.bc.srift)
                    Case 4
                        nN.Font = FontFactory.r(90, FontStyle.Regular, SettingsStore.bc.srift)
                    Case 8
                        nN.Font = FontFactory.r(80, FontStyle.Regular, SettingsStore.bc.srift)
                    Case 9
                        nN.Font = FontFactory.r(70, FontStyle.Regular, SettingsStore.bc.srift)
                    Case 10
                        nN.Font = FontFactory.r(70, FontStyle.Regular, SettingsStore.bc.srift)
                    Case Else
                        nN.Font = FontFactory.r(90, FontStyle.Regular, SettingsStore.bc.srift)

                End Select
                lF.Font = FontFactory.r(18, FontStyle.Regular, SettingsStore.bc.srift)
                nL.Font = FontFactory.r(12, FontStyle.Regular, SettingsStore.bc.srift)

            Else
                Select Case SettingsStore.bc.srift
                    Case 2
                        nN.Font = FontFactory.r(130, FontStyle.Regular, SettingsStore.bc.srift)
                    Case 4
                        nN.Font = FontFactory.r(190, FontStyle.Regular, SettingsStore.bc.srift)
                    Case 8
                        nN.Font = FontFactory.r(140, FontStyle.Regular, SettingsStore.bc.srift)
                    Case 9
                        nN.Font = FontFactory.r(110, FontStyle.Regular, SettingsStore.bc.srift)
                    Case 10
                        nN.Font = FontFactory.r(140, FontStyle.Regular, SettingsStore.bc.srift)
                    Case Else
                        nN.Font = FontFactory.r(140, FontStyle.Regular, SettingsStore.bc.srift)
                End Select
                lF.Font = FontFactory.r(24, FontStyle.Regular, SettingsStore.bc.srift)
                nL.Font = FontFactory.r(16, FontStyle.Regular, SettingsStore.bc.srift)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub OnColorChanged(ByVal g As System.Object, ByVal h As System.EventArgs)
        _displayColor = CType(lf, DevComponents.DotNetBar.ColorPickerDropDown).SelectedColor
        nN.ForeColor = _displayColor
        lF.ForeColor = _displayColor
        mJ.ForeColor = _displayColor
        nL.ForeColor = _displayColor
        SettingsStore.bc.colors = _displayColor
        SettingsStore.bc.Save()
    End Sub
    Private Sub OnTimeChanged(ByVal g As System.Object, ByVal h As System.EventArgs)
        Dim m As New TimeSpan
        m = CType(lh, DevComponents.Editors.DateTimeEditor).SelectedTime
        le.TitleText = m.ToString
        le.Expanded = False
        [oN].Text = lh.SelectedTime.ToString
        SettingsStore.bc.budite2 = oL.SelectedTime
        SettingsStore.bc.budite = lh.SelectedTime
        SettingsStore.bc.Save()
    End Sub
    Private Sub RefreshLayout(ByVal g As System.Object, ByVal h As System.EventArgs)
        If nm.Value = False Then
            lj.Enabled = False
            le.Enabled = False
            nz.Enabled = False
            mz.Enabled = False
        Else
            le.Enabled = True
            lj.Enabled = True
            nz.Enabled = True
            mz.Enabled = True
        End If
        If SettingsStore.bc.hortemno = True Then
            If DateTime.Now.ToLongTimeString = StringLookup.jk("") Or DateTime.Now.ToLongTimeString = StringLookup.jk("") Or DateTime.Now.ToLongTimeString = StringLookup.jk("") Then
                If WindowState.ToString = StringLookup.jk("r^GVRVEZ[") Or WindowState.ToString = StringLookup.jk("qPMR^S") Then
                    _alarmState = 1
                    InvokeWmiStatusMethod(_alarmState)
                End If
            End If

        End If

        If Screen.PrimaryScreen.Bounds.Width < Screen.PrimaryScreen.Bounds.Height Then
            If lG.Expanded = True Or ot.Expanded = True Then
                nN.Font = FontFactory.r(24, FontStyle.Regular, SettingsStore.bc.srift)
                lF.Font = FontFactory.r(10, FontStyle.Regular, SettingsStore.bc.srift)
                nL.Font = FontFactory.r(8, FontStyle.Regular, SettingsStore.bc.srift)
            Else
                nN.Font = FontFactory.r(70, FontStyle.Regular, SettingsStore.bc.srift)
                lF.Font = FontFactory.r(14, FontStyle.Regular, SettingsStore.bc.srift)
                nL.Font = FontFactory.r(14, FontStyle.Regular, SettingsStore.bc.srift)
            End If
        Else
            If ot.Expanded = False Then ApplyFontsForExpansion(Nothing, Nothing)
            If lG.Expanded = False Then OnPanelExpandedChanged(Nothing, Nothing)

        End If
        If cl.status Like StringLookup.jk("") Then
            _alarmMuted = True
        Else
            _alarmMuted = False
        End If
        If [on].Checked = True Then
            oL.Enabled = True
        Else
            oL.Enabled = False
        End If
    End Sub

End Class
