Imports System.Collections.ObjectModel
Imports System.Management
Imports ___zalroto.StringLookup

Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

#Region "  Settings and view mode  "

    Private Sub PlaySelectedSound(ByVal sender As Object, ByVal e As System.EventArgs)
        PlaybackHelper.cr = 1
        cl.controls.stop()
        ns.Enabled = False
        mL.Image = My.Resources.clock


        If Not IO.File.Exists(Application.StartupPath + jk("cLPJQ[c") & ny.Text) Then
            Exit Sub
        End If
        If mK.Checked = True Then
            PlaybackHelper.je(_mediaFiles(ny.SelectedIndex), ny.SelectedIndex, 2)
        End If
        If mN.Checked = True Then
            PlaybackHelper.je(_mediaFiles(ny.SelectedIndex), ny.SelectedIndex, 0)
        End If

        If mM.Checked = True Then
            PlaybackHelper.je(_mediaFiles(ny.SelectedIndex), ny.SelectedIndex, 1)
        End If
    End Sub

    Private Sub OnStopPlaybackClick(ByVal sender As Object, ByVal e As System.EventArgs)
        PlaybackHelper.jf()

        ns.Enabled = False

        mL.Image = My.Resources.clock
    End Sub

    Private Sub OnPanelMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ot.Expanded = False
        lG.Expanded = True
    End Sub

    Private Sub UpdateClockLabel(ByVal sender As Object, ByVal e As System.EventArgs)
        If nr.Checked = True Then
            nN.Text = Date.Now.ToLongTimeString
        End If

        If nr.Checked = False Then
            nN.Text = Date.Now.ToShortTimeString
        End If
    End Sub

    Private Sub LoadSoundFiles(ByVal sender As Object, ByVal e As System.EventArgs)
        Try


            If nm.Value = True Then
                mL.Image = My.Resources.clock
                ny.Items.Clear()
                _mediaFiles = FileIO.FileSystem.GetFiles(Application.StartupPath + jk("cLPJQ[c"), FileIO.SearchOption.SearchAllSubDirectories, jk(ChrW(21) & ChrW(17) & "RO" & ChrW(12)))
                For Each c As String In _mediaFiles

                    ny.Items.Add(FileIO.FileSystem.GetName(c))

                Next
                ny.SelectedIndex = SettingsStore.bc.sound
            End If

            If nm.Value = False Then
                mL.Image = My.Resources.alarm_clo_del
            End If


        Catch ex As Exception

        End Try

    End Sub

    Private Sub IncreaseSoundVolume(ByVal sender As Object, ByVal e As System.EventArgs)
        If no.Text < 100 Then
            no.Text += 5
            PlaybackHelper.valumsound(no.Text)

        End If
        SettingsStore.bc.valumsound = no.Text
        SettingsStore.bc.Save()
    End Sub

    Private Sub DecreaseSoundVolume(ByVal sender As Object, ByVal e As System.EventArgs)
        If no.Text > 0 Then
            no.Text -= 5
            PlaybackHelper.valumsound(no.Text)
        End If
        SettingsStore.bc.valumsound = no.Text
        SettingsStore.bc.Save()
    End Sub

    Private Sub OnResetClick(ByVal sender As Object, ByVal e As System.EventArgs)


        PlaybackHelper.jf()


        cl.controls.stop()
        ns.Enabled = False

        If nm.Value = True Then
            mL.Image = My.Resources.clock
        End If
        ms.Enabled = False
        mt.Image = My.Resources.radio_2_gray
        mu.Icon = My.Resources.candy_clock
        If oM.Checked = True Then
            If _cycleIndex = 1 Then

                oz.Enabled = True
            End If

        End If

    End Sub

    Private Sub ToggleAlarmState(ByVal sender As Object, ByVal e As System.EventArgs)
        Static _alarmToggleStep As Integer
        Try


            PlaybackHelper.jf()
            cl.controls.stop()
            ns.Enabled = False
            mu.Icon = My.Resources.candy_clock
            If _alarmToggleStep = 0 Then

                nm.Value = False
            End If
            If _alarmToggleStep = 1 Then
                nm.Value = True
            End If
            If _alarmToggleStep = 0 Then
                _alarmToggleStep += 1
            Else
                _alarmToggleStep = 0
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ToggleClockIcon(ByVal sender As Object, ByVal e As System.EventArgs)
        Static _clockIconStep As Integer = 0
        If _clockIconStep = 0 Then

            mL.Image = My.Resources.clock
            mu.Icon = My.Resources.candy_clock
            _clockIconStep = 1
        Else
            mL.Image = Nothing
            mu.Icon = My.Resources.alarm2
            _clockIconStep = 0
        End If

    End Sub
    Private Sub OnRadioAChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        If mK.Checked = True Then
            SettingsStore.bc.RadioButton = jk("m^[VP}JKKPQ" & ChrW(14))

        End If
        SettingsStore.bc.Save()
    End Sub

    Private Sub OnRadioBChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        If mN.Checked = True Then
            SettingsStore.bc.RadioButton = jk("m^[VP}JKKPQ" & ChrW(13))

        End If

        SettingsStore.bc.Save()

    End Sub

    Private Sub OnRadioCChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        If mM.Checked = True Then
            SettingsStore.bc.RadioButton = jk("m^[VP}JKKPQ" & ChrW(12))

        End If


        SettingsStore.bc.Save()
    End Sub


    Private Sub OnMinimizeClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
        If _alarmState = 1 Then
            _alarmState = 70

            InvokeWmiStatusMethod(_alarmState)
        End If
    End Sub
    Private Sub CleanupAndExit(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.mu.Visible = False
        mu.Dispose()

        fr()
        fs()

        If _alarmState = 1 Then
            _alarmState = 70

            InvokeWmiStatusMethod(_alarmState)
        End If

        fq()

        Me.Dispose()

        End

    End Sub

    Private Sub ShowSettingsForm(ByVal sender As Object, ByVal e As System.EventArgs)
        F.Show()
    End Sub

#End Region
#Region " list radio1 "

    Public Sub AddRadioItem(ByVal name As String, ByVal url As String)
        Try
            Dim item As New ListViewItem(name.Trim(), 0)
            item.SubItems.Add(url.Trim())


            _radioItems.Add(item)
            fr()

            nk.Items.Clear()

            nk.Items.AddRange(CType(_radioItems.ToArray(GetType(ListViewItem)), ListViewItem()))

        Catch ex As Exception
        End Try
    End Sub

    Private Sub SaveSelectedRadioIndex(ByVal sender As Object, ByVal e As System.EventArgs)
        Try


            SettingsStore.bc.listrad = nk.SelectedIndex
            SettingsStore.bc.Save()
        Catch ex As Exception


        End Try
    End Sub

    Private Sub PlaySelectedRadio(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            PlaybackHelper.jf()
            Dim ia As ListViewItem = CType(_radioItems.Item(nk.SelectedIndex), ListViewItem)
            _currentRadioUrl = ia.SubItems(1).Text
            cl.URL = _currentRadioUrl
            cl.controls.play()
            cl.settings.volume = mU.Text

        Catch ex As Exception

        End Try
    End Sub

    Private Sub StopRadio(ByVal sender As Object, ByVal e As System.EventArgs)
        cl.controls.stop()
    End Sub

    Private Sub DecreaseRadioVolume(ByVal sender As Object, ByVal e As System.EventArgs)
        If mU.Text > 0 Then
            mU.Text -= 5
        End If
        cl.settings.volume = mU.Text
        SettingsStore.bc.valumradio = mU.Text
        SettingsStore.bc.Save()
    End Sub

    Private Sub IncreaseRadioVolume(ByVal sender As Object, ByVal e As System.EventArgs)
        If mU.Text < 100 Then
            mU.Text += 5
        End If
        cl.settings.volume = mU.Text
        SettingsStore.bc.valumradio = mU.Text
        SettingsStore.bc.Save()

    End Sub

    Private Sub RemoveSelectedRadio(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            If nk.Items.Count = 0 Then
                MsgBox(jk("ÒØÓÔ×ÕÒÎÐÑÓÆÑÎÐÛÕØãÕÏÕÐÏÚ×"), MsgBoxStyle.Information)
                Exit Sub
            End If


            If MessageBox.Show(jk("ÂÎãÜÍÖÕØãÕÏÕÐÏÚ×Ý"), jk("ÒØÓÔ×"), MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            Else
                Exit Sub
            End If
            cl.controls.stop()

            Dim lv As ListViewItem = CType(_radioItems.Item(nk.SelectedIndex), ListViewItem)

            _radioItems.Remove(lv)

            nk.Items.RemoveAt(nk.SelectedIndex)
            nk.SelectedIndex = 0
            fr()
        Catch ex As Exception

        End Try
    End Sub

#End Region

    Private Sub SaveMelodyChoice(ByVal sender As Object, ByVal e As System.EventArgs)
        SettingsStore.bc.rad_melod = mz.Value
        SettingsStore.bc.Save()
    End Sub

    Private Sub TickSnoozeCountdown(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If SettingsStore.bc.minsound > 0 Then
                If _elapsedSeconds = 0 Then
                    _elapsedSeconds = SettingsStore.bc.minsound - 1
                    PlaybackHelper.jf()
                    cl.controls.stop()
                    ns.Enabled = False
                    If nm.Value = True Then
                        mL.Image = My.Resources.clock
                    End If
                    snoozeTimer.Enabled = False
                End If
                _elapsedSeconds -= 1
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DecreaseMinuteSound(ByVal sender As Object, ByVal e As System.EventArgs)
        If mB.Text > 0 Then
            mB.Text -= 1
        End If

        SettingsStore.bc.minsound = mB.Text
        SettingsStore.bc.Save()
    End Sub

    Private Sub IncreaseMinuteSound(ByVal sender As Object, ByVal e As System.EventArgs)
        If mB.Text < 120 Then
            mB.Text += 1
        End If

        SettingsStore.bc.minsound = mB.Text
        SettingsStore.bc.Save()
    End Sub

    Private Sub ImportSoundFile(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            mE.Filter = jk("‹Ê—ÊØ‘‰Ñ‰È   (*.mp3)|*.mp3")

            mE.FileName = jk("‘‰Ñ‰È ‰Ë‰ËÂ‰áÞ‰Ê‹Ê")
            If mE.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

            Dim wav As String = FileIO.FileSystem.GetName(mE.FileName)

            System.IO.File.Copy(mE.FileName, Application.StartupPath + jk("cLPJQ[c") & wav)

            ny.Items.Clear()
            _mediaFiles = FileIO.FileSystem.GetFiles(Application.StartupPath + jk("cLPJQ[c"), FileIO.SearchOption.SearchAllSubDirectories, jk(ChrW(21) & ChrW(17) & "RO" & ChrW(12)))
            For Each c As String In _mediaFiles

                ny.Items.Add(FileIO.FileSystem.GetName(c))
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DeleteSoundFile(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            If ny.Items.Count = 0 Then
                MsgBox(jk("‹×ÐÓÐ×ÔÚÕØÐÆëÚØíÎÓÑÊÕÆÊÏ×Ø éÇÎÖ×ÈÎÓëì"), MsgBoxStyle.Information)
                Exit Sub
            End If
            If MessageBox.Show(jk("‘‰Ù ‰Ë‰Ù‡Â È ÞÒÏÖÊÞáØ„ç"), jk("’„‡†ˆŒ‹"), MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            Else
                Exit Sub
            End If


            If Not IO.File.Exists(Application.StartupPath + jk("cLPJQ[c") & ny.Text) Then
                Exit Sub
            End If

            PlaybackHelper.jf()
            IO.File.Delete(Application.StartupPath + jk("cLPJQ[c") & ny.Text)

            ny.Items.Clear()
            _mediaFiles = FileIO.FileSystem.GetFiles(Application.StartupPath + jk("cLPJQ[c"), FileIO.SearchOption.SearchAllSubDirectories, jk(ChrW(21) & ChrW(17) & "RO" & ChrW(12)))
            For Each c As String In _mediaFiles

                ny.Items.Add(FileIO.FileSystem.GetName(c))

            Next


        Catch ex As Exception
        End Try

    End Sub
    Private Sub ResumePlaybackAndPlay(ByVal sender As Object, ByVal e As System.EventArgs)
        ms.Enabled = True
        PlaySelectedRadio(Nothing, Nothing)
    End Sub

#Region "  Status loop  "

    Private Sub ToggleRadioIcon(ByVal sender As Object, ByVal e As System.EventArgs)
        Static _maxItems As Integer = 0
        If _maxItems = 0 Then

            mt.Image = My.Resources.radio_2_gray
            _maxItems = 1
        Else
            mt.Image = Nothing
            _maxItems = 0
        End If
    End Sub

    Private Sub OnCloseClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If _alarmState = 1 Then
            _alarmState = 70

            InvokeWmiStatusMethod(_alarmState)
        End If
        Me.Close()
    End Sub

    Private Sub OnMaximizeMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.WindowState = FormWindowState.Maximized
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.ShowInTaskbar = True
            Me.Opacity = 100
        End If
    End Sub

    Public Shared Sub InvokeWmiStatusMethod(ByVal level As Byte)
        Dim scope As New ManagementScope(jk(""))
        Dim query As New SelectQuery(jk(""))
        Try
            Using searcher As New ManagementObjectSearcher(scope, query)
                Using items As ManagementObjectCollection = searcher.Get()
                    For Each item As ManagementObject In items
                        item.InvokeMethod(jk(""), New Object() {Integer.MaxValue, level})
                    Next
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToggleAlarmEnabled(ByVal sender As Object, ByVal e As System.EventArgs)
        Static _alarmSwitchStep As Integer = 0
        Try
            If _alarmSwitchStep = 0 Then
                _alarmState = 1
                InvokeWmiStatusMethod(_alarmState)
            End If
            If _alarmSwitchStep = 1 Then
                _alarmState = 70
                InvokeWmiStatusMethod(_alarmState)
            End If
            If _alarmSwitchStep = 0 Then
                _alarmSwitchStep += 1
            Else
                _alarmSwitchStep = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SaveHourFormatChoice(ByVal sender As Object, ByVal e As System.EventArgs)
        SettingsStore.bc.hortemno = oJ.Checked
        SettingsStore.bc.Save()
    End Sub

    Private Sub SaveAlarmTime(ByVal sender As Object, ByVal e As System.EventArgs)
        SettingsStore.bc.budite2 = oL.SelectedTime
        SettingsStore.bc.Save()

    End Sub

    Private Sub SaveAutoStopSetting(ByVal sender As Object, ByVal e As System.EventArgs)
        SettingsStore.bc.pjtmin = oM.Checked
        SettingsStore.bc.Save()

    End Sub

    Private Sub TickAutoStopCountdown(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            If _autoStopCounter = 0 Then

                _autoStopCounter = 4
                RestartCountdown()
                oz.Enabled = False
                _cycleIndex = 0
            End If

            _autoStopCounter -= 1
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private Sub ToggleFirstAlarmSlot(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            oB.BackColor = Color.Purple
            oD.BackColor = Color.Black
            [oF].BackColor = Color.Black
            oC.BackColor = Color.Black
            Static _firstSlotStep As Integer
            If _firstSlotStep = 0 Then
                _fileName = oB.Text
                oA.Enabled = True
                ot.Expanded = False
                lG.Expanded = False
            End If

            If _firstSlotStep = 1 Then

                oA.Enabled = False

                oy.Text = jk("")
                oB.BackColor = Color.Black
            End If

            If _firstSlotStep = 0 Then
                _firstSlotStep += 1
            Else
                _firstSlotStep = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CheckAlarmElapsed(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            Dim st As TimeSpan = TimeSpan.Parse(jk("ÆÆ‰ÆÆÞ‰ÆÆÞۉÆÆ"))

            Dim st2 As TimeSpan = TimeSpan.Parse(_fileName)

            Dim st3 As TimeSpan = st2 - st

            _fileName = st3.ToString()
            oy.Text = _fileName

            Dim st4 As TimeSpan = TimeSpan.Parse(jk("ÆÆ‰ÆÆ‰ÆÆ"))
            If st4 = st3 Then


                If _alarmMuted = False Then

                    PlaybackHelper.je(_mediaFiles(ny.SelectedIndex), ny.SelectedIndex, 2)
                End If
                oB.BackColor = Color.Black
                oD.BackColor = Color.Black
                [oF].BackColor = Color.Black
                oC.BackColor = Color.Black

                oA.Enabled = False


                cl.controls.stop()

                _alarmMuted = False
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToggleSecondAlarmSlot(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            oD.BackColor = Color.Purple

            oB.BackColor = Color.Black

            [oF].BackColor = Color.Black

            Static _secondSlotStep As Integer

            If _secondSlotStep = 0 Then

                _fileName = oD.Text

                oA.Enabled = True

                ot.Expanded = False
                lG.Expanded = False
            End If

            If _secondSlotStep = 1 Then


                oA.Enabled = False
                oy.Text = jk("")
                oD.BackColor = Color.Black
            End If


            If _secondSlotStep = 0 Then

                _secondSlotStep += 1
            Else

                _secondSlotStep = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
