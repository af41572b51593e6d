''' <summary>
''' The clock, the two alarm times, the alarm switch, ringing, its length, stop and repeat, and the slots.
''' </summary>
Public Class AlarmTests

    <Fact>
    Public Sub ClockShowsSecondsOnlyWithCheckBoxX9AndWritesTheDate()
        WithForm(Sub(form)
                     form.CheckBoxX9.Checked = True
                     form.LabelX3.Text = ""
                     Dim before As String = Date.Now.ToLongTimeString()
                     Raise(form.Timer1, "OnTick")
                     Assert.Contains(form.LabelX3.Text, {before, Date.Now.ToLongTimeString()})
                     form.CheckBoxX9.Checked = False
                     form.LabelX3.Text = ""
                     before = Date.Now.ToShortTimeString()
                     Raise(form.Timer1, "OnTick")
                     Assert.Contains(form.LabelX3.Text, {before, Date.Now.ToShortTimeString()})
                     Assert.EndsWith(Date.Now.Year.ToString(), form.LabelX7.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub FirstAlarmTimeShowsClosesTheDropDownAndIsSaved()
        WithForm(Sub(form)
                     form.expandablePanel2.Expanded = True
                     form.TimeSelector1.SelectedTime = New TimeSpan(6, 30, 0)
                     Assert.Equal("06:30:00", form.expandablePanel2.TitleText)
                     Assert.Equal("06:30:00", form.LabelX14.Text)
                     Assert.False(form.expandablePanel2.Expanded)
                     SettingsStore.Default.Reload()
                     Assert.Equal(New TimeSpan(6, 30, 0), SettingsStore.Default.budite)
                 End Sub)
    End Sub

    <Fact>
    Public Sub SecondAlarmIsEnabledByCheckBoxX10ShownAndSaved()
        WithForm(Sub(form)
                     Raise(form.Timer2, "OnTick")
                     Assert.False(form.TimeSelector2.Enabled)
                     form.CheckBoxX10.Checked = True
                     Raise(form.Timer2, "OnTick")
                     Assert.True(form.TimeSelector2.Enabled)
                     form.TimeSelector2.SelectedTime = New TimeSpan(8, 15, 0)
                     Raise(form.Timer1, "OnTick")
                     Assert.Equal("08:15:00", form.LabelX13.Text)
                     SettingsStore.Default.Reload()
                     Assert.Equal(New TimeSpan(8, 15, 0), SettingsStore.Default.budite2)
                 End Sub)
    End Sub

    <Fact>
    Public Sub AlarmIconSwitchesTheAlarmOffAndOn()
        WithForm(Sub(form)
                     Raise(form.PictureBox1, "OnClick")
                     Raise(form.Timer2, "OnTick")
                     Assert.False(form.SwitchButton2.Value)
                     Assert.All(New Control() {form.expandablePanel2, form.ExpandablePanel5, form.ExpandablePanel6, form.SwitchButton1},
                                Sub(part) Assert.False(part.Enabled))
                     Assert.Same(___zalroto.My.Resources.alarm_clo_del, form.PictureBox1.Image)
                     Raise(form.PictureBox1, "OnClick")
                     Raise(form.Timer2, "OnTick")
                     Assert.True(form.SwitchButton2.Value)
                     Assert.True(form.ExpandablePanel5.Enabled)
                     Assert.Same(___zalroto.My.Resources.clock, form.PictureBox1.Image)
                 End Sub)
    End Sub

    <Fact>
    Public Sub AlarmRingsTheRadioOnTodayOnly()
        WithForm(Sub(form)
                     AddStation(form, "Jazz", "http://localhost:8000/jazz")
                     form.ComboBoxEx3.SelectedIndex = 0
                     form.SwitchButton1.Value = True
                     Dim today As CheckBox = {form.CheckBoxX8, form.CheckBoxX2, form.CheckBoxX3, form.CheckBoxX4,
                                              form.CheckBoxX5, form.CheckBoxX6, form.CheckBoxX7}(Weekday(Date.Now) - 1)
                     today.Checked = False
                     RingNow(form)
                     Assert.False(form.Timer3.Enabled)
                     Assert.Equal("", form.Player.status)
                     today.Checked = True
                     RingNow(form)
                     Assert.True(form.Timer3.Enabled)
                     Assert.Equal("http://localhost:8000/jazz", form.Player.URL)
                     Assert.Equal("Playing", form.Player.status)
                     Assert.Equal(50, form.Player.settings.volume)
                 End Sub)
    End Sub

    <Fact>
    Public Sub AlarmStopsAfterItsMinutes()
        WithForm(Sub(form)
                     For i As Integer = 1 To 3
                         form.ButtonX11.PerformClick()
                     Next
                     RingNow(form)
                     Raise(form.Timer5, "OnTick")
                     Assert.True(form.Timer3.Enabled)
                     Raise(form.Timer5, "OnTick")
                     Assert.False(form.Timer3.Enabled)
                     Assert.False(form.Timer5.Enabled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub StoppedAlarmRingsAgainOnlyWithCheckBoxX11()
        WithForm(Sub(form)
                     RingNow(form)
                     form.ButtonX15.PerformClick()
                     Assert.False(form.Timer3.Enabled)
                     Assert.False(form.Timer6.Enabled)
                     form.CheckBoxX11.Checked = True
                     RingNow(form)
                     form.ButtonX15.PerformClick()
                     Assert.True(form.Timer6.Enabled)
                     For i As Integer = 1 To 3
                         Raise(form.Timer6, "OnTick")
                     Next
                     Assert.False(form.Timer3.Enabled)
                     Raise(form.Timer6, "OnTick")
                     Assert.True(form.Timer3.Enabled)
                     Assert.False(form.Timer6.Enabled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub SlotClickStartsItsCountdownAndASecondClickStopsIt()
        WithForm(Sub(form)
                     Raise(form.LabelX15, "OnClick")
                     Assert.True(form.Timer7.Enabled)
                     Assert.False(form.expandablePanel1.Expanded)
                     Assert.False(form.expandablePanel4.Expanded)
                     Assert.Equal(Color.Purple, form.LabelX15.BackColor)
                     form.LabelX19.Text = "00:04:59"
                     Raise(form.LabelX15, "OnClick")
                     Assert.False(form.Timer7.Enabled)
                     Assert.Equal("", form.LabelX19.Text)
                     Assert.Equal(Color.Black, form.LabelX15.BackColor)
                 End Sub)
    End Sub

End Class
