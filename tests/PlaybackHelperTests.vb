Imports System.Reflection

''' <summary>
''' The melody player: playing, stopping, and what an ended melody does in each mode.
''' </summary>
Public Class PlaybackHelperTests

    <Fact>
    Public Sub PlayMelodyPlaysTheFileAtTheSavedMelodyVolumeAndStopMelodyStopsIt()
        OnUiThread(Sub()
                       SettingsStore.Default.Reset()
                       SettingsStore.Default.valumsound = 35
                       PlaybackHelper.PlayMelody("/music/morning.mp3", 0, 0)
                       Assert.Equal("/music/morning.mp3", PlaybackHelper._player.URL)
                       Assert.Equal(35, PlaybackHelper._player.settings.volume)
                       Assert.Equal("Playing", PlaybackHelper.Status)
                       PlaybackHelper.StopMelody()
                       Assert.Equal("Stopped", PlaybackHelper.Status)
                   End Sub)
    End Sub

    <Fact>
    Public Sub AnEndedMelodyGoesOnAsItsModeSays()
        OnUiThread(Sub()
                       Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
                       Dim files As String() = {"a.mp3", "b.mp3", "c.mp3"}.Select(Function(name) IO.Path.Combine(folder, name)).ToArray()
                       For Each file As String In files
                           IO.File.WriteAllText(file, "")
                       Next
                       Dim ended As Action = Sub() GetType(PlaybackHelper).GetMethod("OnPlayStateChange", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, {8})
                       PlaybackHelper.KeepPlaying = 1
                       PlaybackHelper.PlayMelody(files(1), 1, 2)
                       PlaybackHelper.StopMelody()
                       ended()
                       Assert.Equal(files(1), PlaybackHelper._player.URL)
                       Assert.Equal("Playing", PlaybackHelper.Status)
                       PlaybackHelper.PlayMelody(files(1), 1, 1)
                       ended()
                       Assert.Equal(files(2), PlaybackHelper._player.URL)
                       ended()
                       Assert.Equal(files(0), PlaybackHelper._player.URL)
                       PlaybackHelper.PlayMelody(files(1), 1, 0)
                       ended()
                       Assert.Equal("Stopped", PlaybackHelper.Status)
                       PlaybackHelper.KeepPlaying = 0
                       PlaybackHelper.PlayMelody(files(1), 1, 1)
                       ended()
                       Assert.Equal(files(1), PlaybackHelper._player.URL)
                   End Sub)
    End Sub

End Class
