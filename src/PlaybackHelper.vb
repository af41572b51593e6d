''' <summary>
''' The melody player. PlayMelody plays a file at the saved melody volume and keeps its index and mode for
''' when the file ends: mode 2 plays it again, mode 1 the next melody of its folder, mode 0 stops.
''' </summary>
Public Module PlaybackHelper

    Friend WithEvents _player As New WMPLib.WindowsMediaPlayer
    Private _file As String
    Private _index As Integer
    Private _mode As Integer

    ''' <summary>
    ''' 1 while an ended melody goes on as its mode says; 0 lets it end.
    ''' </summary>
    Public KeepPlaying As Integer

    ''' <summary>
    ''' The player's status text.
    ''' </summary>
    Public ReadOnly Property Status As String
        Get
            Return _player.status
        End Get
    End Property

    Public Sub PlayMelody(ByVal file As String, ByVal index As Integer, ByVal mode As Integer)
        _file = file
        _index = index
        _mode = mode
        _player.settings.volume = SettingsStore.Default.valumsound
        _player.URL = file
        _player.controls.play()
    End Sub

    Public Sub StopMelody()
        _player.controls.stop()
    End Sub

    Public Sub SetVolume(ByVal volume As Integer)
        _player.settings.volume = volume
    End Sub

    Private Sub OnPlayStateChange(ByVal NewState As Integer) Handles _player.PlayStateChange
        ' 8 is the state of a file that has played to its end.
        If NewState <> 8 OrElse KeepPlaying <> 1 Then Exit Sub
        Select Case _mode
            Case 2
                PlayMelody(_file, _index, 2)
            Case 1
                Dim files As String() = IO.Directory.GetFiles(IO.Path.GetDirectoryName(_file), "*.mp3")
                Array.Sort(files)
                Dim nextIndex As Integer = (_index + 1) Mod files.Length
                PlayMelody(files(nextIndex), nextIndex, 1)
            Case 0
                StopMelody()
        End Select
    End Sub

End Module
