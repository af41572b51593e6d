Imports System.Collections.ObjectModel
Imports System.Management
Imports ___zalroto.StringLookup

Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub PlaySelectedSound(ByVal sender As Object, ByVal e As System.EventArgs)
        PlaybackHelper.KeepPlaying = 1
        Player.controls.stop()
        Timer3.Enabled = False
        PictureBox1.Image = My.Resources.clock


        If Not IO.File.Exists(Application.StartupPath + jk("cLPJQ[c") & ComboBoxEx2.Text) Then
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            PlaybackHelper.PlayMelody(_mediaFiles(ComboBoxEx2.SelectedIndex), ComboBoxEx2.SelectedIndex, 2)
        End If
        If RadioButton2.Checked = True Then
            PlaybackHelper.PlayMelody(_mediaFiles(ComboBoxEx2.SelectedIndex), ComboBoxEx2.SelectedIndex, 0)
        End If

        If RadioButton3.Checked = True Then
            PlaybackHelper.PlayMelody(_mediaFiles(ComboBoxEx2.SelectedIndex), ComboBoxEx2.SelectedIndex, 1)
        End If
    End Sub

    Private Sub OnStopPlaybackClick(ByVal sender As Object, ByVal e As System.EventArgs)
        PlaybackHelper.StopMelody()

        Timer3.Enabled = False

        PictureBox1.Image = My.Resources.clock
    End Sub

    Private Sub OnPanelMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        expandablePanel4.Expanded = False
        expandablePanel1.Expanded = True
    End Sub

    Private Sub UpdateClockLabel(ByVal sender As Object, ByVal e As System.EventArgs)
        If CheckBoxX9.Checked = True Then
            LabelX3.Text = Date.Now.ToLongTimeString
        End If

        If CheckBoxX9.Checked = False Then
            LabelX3.Text = Date.Now.ToShortTimeString
        End If
    End Sub

    Private Sub LoadSoundFiles(ByVal sender As Object, ByVal e As System.EventArgs)
        Try


            If SwitchButton2.Value = True Then
                PictureBox1.Image = My.Resources.clock
                ComboBoxEx2.Items.Clear()
                _mediaFiles = FileIO.FileSystem.GetFiles(Application.StartupPath + jk("cLPJQ[c"), FileIO.SearchOption.SearchAllSubDirectories, jk(ChrW(21) & ChrW(17) & "RO" & ChrW(12)))
                For Each melody As String In _mediaFiles

                    ComboBoxEx2.Items.Add(FileIO.FileSystem.GetName(melody))

                Next
                ComboBoxEx2.SelectedIndex = SettingsStore.Default.sound
            End If

            If SwitchButton2.Value = False Then
                PictureBox1.Image = My.Resources.alarm_clo_del
            End If


        Catch ex As Exception

        End Try

    End Sub

    Private Sub IncreaseSoundVolume(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBoxX1.Text < 100 Then
            TextBoxX1.Text += 5
            PlaybackHelper.SetVolume(TextBoxX1.Text)

        End If
        SettingsStore.Default.valumsound = TextBoxX1.Text
        SettingsStore.Default.Save()
    End Sub

    Private Sub DecreaseSoundVolume(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBoxX1.Text > 0 Then
            TextBoxX1.Text -= 5
            PlaybackHelper.SetVolume(TextBoxX1.Text)
        End If
        SettingsStore.Default.valumsound = TextBoxX1.Text
        SettingsStore.Default.Save()
    End Sub

    Private Sub StopAlarm(ByVal sender As Object, ByVal e As System.EventArgs)


        PlaybackHelper.StopMelody()


        Player.controls.stop()
        Timer3.Enabled = False

        If SwitchButton2.Value = True Then
            PictureBox1.Image = My.Resources.clock
        End If
        Timer4.Enabled = False
        PictureBox2.Image = My.Resources.radio_2_gray
        NotifyIcon1.Icon = My.Resources.candy_clock
        If CheckBoxX11.Checked = True Then
            If _mayRepeat = 1 Then

                Timer6.Enabled = True
            End If

        End If

    End Sub

    Private Sub ToggleAlarmState(ByVal sender As Object, ByVal e As System.EventArgs)
        Static _alarmToggleStep As Integer
        Try


            PlaybackHelper.StopMelody()
            Player.controls.stop()
            Timer3.Enabled = False
            NotifyIcon1.Icon = My.Resources.candy_clock
            If _alarmToggleStep = 0 Then

                SwitchButton2.Value = False
            End If
            If _alarmToggleStep = 1 Then
                SwitchButton2.Value = True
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

            PictureBox1.Image = My.Resources.clock
            NotifyIcon1.Icon = My.Resources.candy_clock
            _clockIconStep = 1
        Else
            PictureBox1.Image = Nothing
            NotifyIcon1.Icon = My.Resources.alarm2
            _clockIconStep = 0
        End If

    End Sub
    Private Sub OnRadioAChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        If RadioButton1.Checked = True Then
            SettingsStore.Default.RadioButton = jk("m^[VP}JKKPQ" & ChrW(14))

        End If
        SettingsStore.Default.Save()
    End Sub

    Private Sub OnRadioBChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        If RadioButton2.Checked = True Then
            SettingsStore.Default.RadioButton = jk("m^[VP}JKKPQ" & ChrW(13))

        End If

        SettingsStore.Default.Save()

    End Sub

    Private Sub OnRadioCChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        If RadioButton3.Checked = True Then
            SettingsStore.Default.RadioButton = jk("m^[VP}JKKPQ" & ChrW(12))

        End If


        SettingsStore.Default.Save()
    End Sub


    Private Sub OnMinimizeClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
        If _brightness = 1 Then
            _brightness = 70

            SetScreenBrightness(_brightness)
        End If
    End Sub
    Private Sub CleanupAndExit(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.NotifyIcon1.Visible = False
        NotifyIcon1.Dispose()

        SaveStations()
        StopPlayers()

        If _brightness = 1 Then
            _brightness = 70

            SetScreenBrightness(_brightness)
        End If

        ReleaseSingleInstance()

        Me.Dispose()

        End

    End Sub

    Private Sub ShowAddStationForm(ByVal sender As Object, ByVal e As System.EventArgs)
        AddStationForm.Show()
    End Sub

#Region " list radio1 "

    Public Sub AddRadioItem(ByVal name As String, ByVal url As String)
        Try
            Dim item As New ListViewItem(name.Trim(), 0)
            item.SubItems.Add(url.Trim())


            _radioItems.Add(item)
            SaveStations()

            ComboBoxEx3.Items.Clear()

            ComboBoxEx3.Items.AddRange(CType(_radioItems.ToArray(GetType(ListViewItem)), ListViewItem()))

        Catch ex As Exception
        End Try
    End Sub

    Private Sub SaveSelectedRadioIndex(ByVal sender As Object, ByVal e As System.EventArgs)
        Try


            SettingsStore.Default.listrad = ComboBoxEx3.SelectedIndex
            SettingsStore.Default.Save()
        Catch ex As Exception


        End Try
    End Sub

    Private Sub PlaySelectedRadio(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            PlaybackHelper.StopMelody()
            Dim station As ListViewItem = CType(_radioItems.Item(ComboBoxEx3.SelectedIndex), ListViewItem)
            _currentRadioUrl = station.SubItems(1).Text
            Player.URL = _currentRadioUrl
            Player.controls.play()
            Player.settings.volume = TextBoxX2.Text

        Catch ex As Exception

        End Try
    End Sub

    Private Sub StopRadio(ByVal sender As Object, ByVal e As System.EventArgs)
        Player.controls.stop()
    End Sub

    Private Sub DecreaseRadioVolume(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBoxX2.Text > 0 Then
            TextBoxX2.Text -= 5
        End If
        Player.settings.volume = TextBoxX2.Text
        SettingsStore.Default.valumradio = TextBoxX2.Text
        SettingsStore.Default.Save()
    End Sub

    Private Sub IncreaseRadioVolume(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBoxX2.Text < 100 Then
            TextBoxX2.Text += 5
        End If
        Player.settings.volume = TextBoxX2.Text
        SettingsStore.Default.valumradio = TextBoxX2.Text
        SettingsStore.Default.Save()

    End Sub

    Private Sub RemoveSelectedRadio(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            If ComboBoxEx3.Items.Count = 0 Then
                MsgBox(jk("ÒØÓÔ×ÕÒÎÐÑÓÆÑÎÐÛÕØãÕÏÕÐÏÚ×"), MsgBoxStyle.Information)
                Exit Sub
            End If


            If MessageBox.Show(jk("ÂÎãÜÍÖÕØãÕÏÕÐÏÚ×Ý"), jk("ÒØÓÔ×"), MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            Else
                Exit Sub
            End If
            Player.controls.stop()

            Dim station As ListViewItem = CType(_radioItems.Item(ComboBoxEx3.SelectedIndex), ListViewItem)

            _radioItems.Remove(station)

            ComboBoxEx3.Items.RemoveAt(ComboBoxEx3.SelectedIndex)
            SaveStations()
            ComboBoxEx3.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

#End Region

    Private Sub SaveMelodyChoice(ByVal sender As Object, ByVal e As System.EventArgs)
        SettingsStore.Default.rad_melod = SwitchButton1.Value
        SettingsStore.Default.Save()
    End Sub

    Private Sub TickAlarmLengthCountdown(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If SettingsStore.Default.minsound > 0 Then
                If _alarmMinutesLeft = 0 Then
                    _alarmMinutesLeft = SettingsStore.Default.minsound - 1
                    PlaybackHelper.StopMelody()
                    Player.controls.stop()
                    Timer3.Enabled = False
                    If SwitchButton2.Value = True Then
                        PictureBox1.Image = My.Resources.clock
                    End If
                    Timer5.Enabled = False
                End If
                _alarmMinutesLeft -= 1
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DecreaseMinuteSound(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBoxX3.Text > 0 Then
            TextBoxX3.Text -= 1
        End If

        SettingsStore.Default.minsound = TextBoxX3.Text
        SettingsStore.Default.Save()
    End Sub

    Private Sub IncreaseMinuteSound(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBoxX3.Text < 120 Then
            TextBoxX3.Text += 1
        End If

        SettingsStore.Default.minsound = TextBoxX3.Text
        SettingsStore.Default.Save()
    End Sub

    Private Sub ImportSoundFile(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            OpenFileDialog1.Filter = jk("‹Ê—ÊØ‘‰Ñ‰È   (*.mp3)|*.mp3")

            OpenFileDialog1.FileName = jk("‘‰Ñ‰È ‰Ë‰ËÂ‰áÞ‰Ê‹Ê")
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

            Dim fileName As String = FileIO.FileSystem.GetName(OpenFileDialog1.FileName)

            System.IO.File.Copy(OpenFileDialog1.FileName, Application.StartupPath + jk("cLPJQ[c") & fileName)

            ComboBoxEx2.Items.Clear()
            _mediaFiles = FileIO.FileSystem.GetFiles(Application.StartupPath + jk("cLPJQ[c"), FileIO.SearchOption.SearchAllSubDirectories, jk(ChrW(21) & ChrW(17) & "RO" & ChrW(12)))
            For Each melody As String In _mediaFiles

                ComboBoxEx2.Items.Add(FileIO.FileSystem.GetName(melody))
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DeleteSoundFile(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            If ComboBoxEx2.Items.Count = 0 Then
                MsgBox(jk("‹×ÐÓÐ×ÔÚÕØÐÆëÚØíÎÓÑÊÕÆÊÏ×Ø éÇÎÖ×ÈÎÓëì"), MsgBoxStyle.Information)
                Exit Sub
            End If
            If MessageBox.Show(jk("‘‰Ù ‰Ë‰Ù‡Â È ÞÒÏÖÊÞáØ„ç"), jk("’„‡†ˆŒ‹"), MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            Else
                Exit Sub
            End If


            If Not IO.File.Exists(Application.StartupPath + jk("cLPJQ[c") & ComboBoxEx2.Text) Then
                Exit Sub
            End If

            PlaybackHelper.StopMelody()
            IO.File.Delete(Application.StartupPath + jk("cLPJQ[c") & ComboBoxEx2.Text)

            ComboBoxEx2.Items.Clear()
            _mediaFiles = FileIO.FileSystem.GetFiles(Application.StartupPath + jk("cLPJQ[c"), FileIO.SearchOption.SearchAllSubDirectories, jk(ChrW(21) & ChrW(17) & "RO" & ChrW(12)))
            For Each melody As String In _mediaFiles

                ComboBoxEx2.Items.Add(FileIO.FileSystem.GetName(melody))

            Next


        Catch ex As Exception
        End Try

    End Sub
    Private Sub StartRadio(ByVal sender As Object, ByVal e As System.EventArgs)
        Timer4.Enabled = True
        PlaySelectedRadio(Nothing, Nothing)
    End Sub

    Private Sub ToggleRadioIcon(ByVal sender As Object, ByVal e As System.EventArgs)
        Static _radioIconStep As Integer = 0
        If _radioIconStep = 0 Then

            PictureBox2.Image = My.Resources.radio_2_gray
            _radioIconStep = 1
        Else
            PictureBox2.Image = Nothing
            _radioIconStep = 0
        End If
    End Sub

    Private Sub OnCloseClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If _brightness = 1 Then
            _brightness = 70

            SetScreenBrightness(_brightness)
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

    Public Shared Sub SetScreenBrightness(ByVal level As Byte)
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

    Private Sub ToggleBrightness(ByVal sender As Object, ByVal e As System.EventArgs)
        Static _brightnessStep As Integer = 0
        Try
            If _brightnessStep = 0 Then
                _brightness = 1
                SetScreenBrightness(_brightness)
            End If
            If _brightnessStep = 1 Then
                _brightness = 70
                SetScreenBrightness(_brightness)
            End If
            If _brightnessStep = 0 Then
                _brightnessStep += 1
            Else
                _brightnessStep = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SaveNightDimmingChoice(ByVal sender As Object, ByVal e As System.EventArgs)
        SettingsStore.Default.hortemno = CheckBoxX13.Checked
        SettingsStore.Default.Save()
    End Sub

    Private Sub SaveAlarmTime(ByVal sender As Object, ByVal e As System.EventArgs)
        SettingsStore.Default.budite2 = TimeSelector2.SelectedTime
        SettingsStore.Default.Save()

    End Sub

    Private Sub SaveRepeatSetting(ByVal sender As Object, ByVal e As System.EventArgs)
        SettingsStore.Default.pjtmin = CheckBoxX11.Checked
        SettingsStore.Default.Save()

    End Sub

    Private Sub TickRepeatCountdown(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            If _repeatCountdown = 0 Then

                _repeatCountdown = 4
                RingAlarm()
                Timer6.Enabled = False
                _mayRepeat = 0
            End If

            _repeatCountdown -= 1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToggleFirstAlarmSlot(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            LabelX15.BackColor = Color.Purple
            LabelX16.BackColor = Color.Black
            LabelX17.BackColor = Color.Black
            LabelX18.BackColor = Color.Black
            Static _firstSlotStep As Integer
            If _firstSlotStep = 0 Then
                _slotTimeLeft = LabelX15.Text
                Timer7.Enabled = True
                expandablePanel4.Expanded = False
                expandablePanel1.Expanded = False
            End If

            If _firstSlotStep = 1 Then

                Timer7.Enabled = False

                LabelX19.Text = jk("")
                LabelX15.BackColor = Color.Black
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

            Dim slotTime As TimeSpan = TimeSpan.Parse(_slotTimeLeft)

            Dim timeLeft As TimeSpan = slotTime - st

            _slotTimeLeft = timeLeft.ToString()
            LabelX19.Text = _slotTimeLeft

            Dim st4 As TimeSpan = TimeSpan.Parse(jk("ÆÆ‰ÆÆ‰ÆÆ"))
            If st4 = timeLeft Then


                If _alarmMuted = False Then

                    PlaybackHelper.PlayMelody(_mediaFiles(ComboBoxEx2.SelectedIndex), ComboBoxEx2.SelectedIndex, 2)
                End If
                LabelX15.BackColor = Color.Black
                LabelX16.BackColor = Color.Black
                LabelX17.BackColor = Color.Black
                LabelX18.BackColor = Color.Black

                Timer7.Enabled = False


                Player.controls.stop()

                _alarmMuted = False
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToggleSecondAlarmSlot(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            LabelX16.BackColor = Color.Purple

            LabelX15.BackColor = Color.Black

            LabelX17.BackColor = Color.Black

            Static _secondSlotStep As Integer

            If _secondSlotStep = 0 Then

                _slotTimeLeft = LabelX16.Text

                Timer7.Enabled = True

                expandablePanel4.Expanded = False
                expandablePanel1.Expanded = False
            End If

            If _secondSlotStep = 1 Then


                Timer7.Enabled = False
                LabelX19.Text = jk("")
                LabelX16.BackColor = Color.Black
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
