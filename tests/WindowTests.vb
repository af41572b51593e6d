''' <summary>
''' The colour, the side panels, the window's buttons, brightness, night dimming, the display fields and a restart.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub ColourPaintsTheClockLinesAndIsSaved()
        WithForm(Sub(form)
                     form.ColorPalettePicker1.SelectedColor = Color.Red
                     Assert.All({form.LabelX3, form.LabelX7, form.LabelX9, form.LabelX11}, Sub(label) Assert.Equal(Color.Red, label.ForeColor))
                     SettingsStore.Default.Reload()
                     Assert.Equal(Color.Red, SettingsStore.Default.colors)
                 End Sub)
    End Sub

    <Fact>
    Public Sub SidePanelsSetTheClockAndDateFonts()
        WithForm(Sub(form)
                     form.expandablePanel1.Expanded = False
                     Assert.Equal({140.0F, 24.0F}, {form.LabelX3.Font.Size, form.LabelX7.Font.Size})
                     form.expandablePanel1.Expanded = True
                     Assert.Equal({90.0F, 18.0F}, {form.LabelX3.Font.Size, form.LabelX7.Font.Size})
                     form.expandablePanel4.Expanded = False
                     Assert.Equal({140.0F, 24.0F}, {form.LabelX3.Font.Size, form.LabelX7.Font.Size})
                     Raise(form.PictureBox2, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                     Assert.False(form.expandablePanel4.Expanded)
                     Assert.True(form.expandablePanel1.Expanded)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ClockMakesTheWindowFullScreenAndTheTitleLabelCloses()
        WithForm(Sub(form)
                     Raise(form.LabelX3, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                     Assert.Equal(FormBorderStyle.None, form.FormBorderStyle)
                     ' Under Xvfb no window manager answers, so the window's state is not read back here.
                     Raise(form.LabelX22, "OnClick")
                     Assert.True(form.IsDisposed)
                 End Sub)
    End Sub

    <Fact>
    Public Sub MinimizeAndCloseRunAfterTheBrightnessButton()
        WithForm(Sub(form)
                     form.ButtonX16.PerformClick()
                     Raise(form.LabelX20, "OnClick")
                     Raise(form.LabelX22, "OnClick")
                     Assert.True(form.IsDisposed)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ExitSavesTheStationsStopsBothPlayersAndFreesTheLock()
        OnUiThread(Sub()
                       IO.File.WriteAllLines(MainForm.StationsFile, {"Jazz" & vbTab & "http://localhost:8000/jazz"})
                       Dim start As New ProcessStartInfo("mono", """" & GetType(ExitRun).Assembly.Location & """") With {
                           .UseShellExecute = False, .RedirectStandardOutput = True}
                       Using child As Process = Process.Start(start)
                           Dim printed As String = child.StandardOutput.ReadToEnd()
                           child.WaitForExit()
                           Assert.Equal("Stopped,Stopped,True", printed)
                       End Using
                       Assert.Equal({"Jazz" & vbTab & "http://localhost:8000/jazz"}, IO.File.ReadAllLines(MainForm.StationsFile))
                   End Sub)
    End Sub

    <Fact>
    Public Sub NightDimmingComesBack()
        WithForm(Sub(form)
                     form.CheckBoxX13.Checked = True
                     Assert.True(Restart(form).CheckBoxX13.Checked)
                 End Sub)
    End Sub

    <Fact>
    Public Sub DisplayFieldsAreClearedWithNothingChosenAndFilledFromAnXmlEntry()
        WithForm(Sub(form)
                     Dim fields As Label() = {form.LabelX11, form.LabelX21, form.LabelX23, form.LabelX25, form.LabelX27, form.LabelX29, form.LabelX31}
                     form.LabelX21.Text = "old"
                     Raise(form.Timer9, "OnTick")
                     Assert.All(fields, Sub(field) Assert.Equal("", field.Text))
                     Assert.False(form.PictureBox3.Enabled)
                     Dim source As String = IO.Path.GetTempFileName()
                     IO.File.WriteAllText(source, "<pages><page><f>x</f></page><page><f>a</f><f>b</f><f>c</f><f>d</f><f>e</f><f>f</f><f>g</f></page></pages>")
                     Raise(form, "LoadXmlEntry", source, 2)
                     Assert.Equal({"a", "b", "c", "d", "e", "f", "g"}, fields.Select(Function(field) field.Text))
                     Assert.True(form.PictureBox3.Enabled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub SettingsAndStationsComeBackAfterARestart()
        WithForm(Sub(form)
                     AddStation(form, "Jazz", "http://localhost:8000/jazz")
                     AddStation(form, "News", "http://localhost:8000/news")
                     form.ComboBoxEx3.SelectedIndex = 1
                     form.TimeSelector1.SelectedTime = New TimeSpan(6, 30, 0)
                     form.TimeSelector2.SelectedTime = New TimeSpan(8, 15, 0)
                     form.ColorPalettePicker1.SelectedColor = Color.Red
                     form.ButtonX12.PerformClick()
                     form.ButtonX1.PerformClick()
                     form.ButtonX9.PerformClick()
                     form.CheckBoxX11.Checked = True
                     Dim again As MainForm = Restart(form)
                     Assert.Equal({"Jazz", "News"}, again.ComboBoxEx3.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text))
                     Assert.Equal(1, again.ComboBoxEx3.SelectedIndex)
                     Assert.Equal({New TimeSpan(6, 30, 0), New TimeSpan(8, 15, 0)}, {again.TimeSelector1.SelectedTime, again.TimeSelector2.SelectedTime})
                     Assert.Equal(Color.Red, again.LabelX3.ForeColor)
                     Assert.Equal({"6", "45", "55"}, {again.TextBoxX3.Text, again.TextBoxX1.Text, again.TextBoxX2.Text})
                     Assert.Equal({45, 55}, {PlaybackHelper._player.settings.volume, again.Player.settings.volume})
                     Assert.True(again.CheckBoxX11.Checked)
                 End Sub)
    End Sub

End Class
