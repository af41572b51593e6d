''' <summary>
''' The melodies, their volume and mode, the stations and the radio, the volume and minute buttons.
''' </summary>
Public Class MelodyAndRadioTests

    Private Const Jazz As String = "http://localhost:8000/jazz"
    Private Const News As String = "http://localhost:8000/news"

    <Fact>
    Public Sub MelodiesGoAsFarAsTheHiddenFolderLets()
        WithForm(Sub(form)
                     Assert.Empty(form.ComboBoxEx2.Items)
                     Dim shown As List(Of String) = AnswerDialog(DialogResult.OK)
                     form.ButtonX4.PerformClick()
                     Assert.NotEmpty(shown)
                     shown = AnswerDialog(DialogResult.Cancel)
                     form.ButtonX3.PerformClick()
                     Assert.NotEmpty(shown)
                     Assert.EndsWith("|*.mp3", form.OpenFileDialog1.Filter)
                     Assert.Empty(form.ComboBoxEx2.Items)
                     RingNow(form)
                     Assert.True(form.Timer3.Enabled)
                     form.ButtonX5.PerformClick()
                     Assert.False(form.Timer3.Enabled)
                     Assert.NotEqual("Playing", PlaybackHelper.Status)
                     RingNow(form)
                     form.ButtonX13.PerformClick()
                     Assert.False(form.Timer3.Enabled)
                     Assert.Equal("Stopped", PlaybackHelper.Status)
                 End Sub)
    End Sub

    <Fact>
    Public Sub VolumeAndMinuteButtonsKeepTheirRangeSetThePlayersAndSave()
        WithForm(Sub(form)
                     form.TextBoxX1.Text = "95"
                     form.ButtonX2.PerformClick()
                     form.ButtonX2.PerformClick()
                     Assert.Equal("100", form.TextBoxX1.Text)
                     Assert.Equal(100, PlaybackHelper._player.settings.volume)
                     form.TextBoxX2.Text = "5"
                     form.ButtonX8.PerformClick()
                     form.ButtonX8.PerformClick()
                     Assert.Equal("0", form.TextBoxX2.Text)
                     Assert.Equal(0, form.Player.settings.volume)
                     form.TextBoxX3.Text = "120"
                     form.ButtonX12.PerformClick()
                     Assert.Equal("120", form.TextBoxX3.Text)
                     SettingsStore.Default.Reload()
                     Assert.Equal({100, 0, 120}, {SettingsStore.Default.valumsound, SettingsStore.Default.valumradio, SettingsStore.Default.minsound})
                 End Sub)
    End Sub

    <Fact>
    Public Sub MelodyModeStaysOneOfThreeAndComesBack()
        WithForm(Sub(form)
                     Assert.True(form.RadioButton1.Checked)
                     form.RadioButton3.Checked = True
                     Assert.False(form.RadioButton1.Checked)
                     ' The next load brings it back from the settings; the settings file itself can't keep it (see README).
                     form.Dispose()
                     Dim again As MainForm = ShowForm()
                     Assert.Equal({False, False, True}, {again.RadioButton1.Checked, again.RadioButton2.Checked, again.RadioButton3.Checked})
                 End Sub)
    End Sub

    <Fact>
    Public Sub StationsAreAddedAndRemovedWithTheirFile()
        WithForm(Sub(form)
                     AddStation(form, "Jazz", Jazz)
                     AddStation(form, "News", News)
                     Assert.Equal({"Jazz", "News"}, form.ComboBoxEx3.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text))
                     Assert.Equal({"Jazz" & vbTab & Jazz, "News" & vbTab & News}, IO.File.ReadAllLines(MainForm.StationsFile))
                     form.ComboBoxEx3.SelectedIndex = 0
                     AnswerDialog(DialogResult.Cancel)
                     form.ButtonX14.PerformClick()
                     Assert.Equal(2, form.ComboBoxEx3.Items.Count)
                     AnswerDialog(DialogResult.OK)
                     form.ButtonX14.PerformClick()
                     Assert.Equal({"News" & vbTab & News}, IO.File.ReadAllLines(MainForm.StationsFile))
                     AnswerDialog(DialogResult.OK)
                     form.ButtonX14.PerformClick()
                     Assert.Empty(IO.File.ReadAllLines(MainForm.StationsFile))
                     Dim shown As List(Of String) = AnswerDialog(DialogResult.OK)
                     form.ButtonX14.PerformClick()
                     Assert.NotEmpty(shown)
                 End Sub)
    End Sub

    <Fact>
    Public Sub RadioPlaysAndStopsTheSelectedStationWhichIsSaved()
        WithForm(Sub(form)
                     AddStation(form, "Jazz", Jazz)
                     AddStation(form, "News", News)
                     form.ComboBoxEx3.SelectedIndex = 1
                     form.TextBoxX2.Text = "35"
                     form.ButtonX6.PerformClick()
                     Assert.Equal(News, form.Player.URL)
                     Assert.Equal("Playing", form.Player.status)
                     Assert.Equal(35, form.Player.settings.volume)
                     Assert.True(form.Timer4.Enabled)
                     form.ButtonX7.PerformClick()
                     Assert.Equal("Stopped", form.Player.status)
                     SettingsStore.Default.Reload()
                     Assert.Equal(1, SettingsStore.Default.listrad)
                 End Sub)
    End Sub

    <Fact>
    Public Sub MelodyOrRadioChoiceComesBack()
        WithForm(Sub(form)
                     form.SwitchButton1.Value = True
                     Assert.True(Restart(form).SwitchButton1.Value)
                 End Sub)
    End Sub

End Class
