' Stand-in for Windows Media Player's WMPLib (a host program and a sound device): it keeps the URL,
' volume and play state that the program sets and reports them, and plays nothing aloud.
Namespace WMPLib

    Public Class WindowsMediaPlayer

        Public Event PlayStateChange(ByVal NewState As Integer)

        Public Property URL As String = ""
        Public Property status As String = ""
        Public ReadOnly Property controls As PlayerControls
        Public ReadOnly Property settings As New PlayerSettings()

        Public Sub New()
            controls = New PlayerControls(Me)
        End Sub

        Friend Sub ChangeState(ByVal state As Integer, ByVal text As String)
            status = text
            RaiseEvent PlayStateChange(state)
        End Sub
    End Class

    Public Class PlayerControls

        Private ReadOnly _player As WindowsMediaPlayer

        Friend Sub New(ByVal player As WindowsMediaPlayer)
            _player = player
        End Sub

        Public Sub play()
            _player.ChangeState(3, "Playing")
        End Sub

        Public Sub [stop]()
            _player.ChangeState(1, "Stopped")
        End Sub
    End Class

    Public Class PlayerSettings
        Public Property volume As Integer = 50
    End Class

End Namespace
