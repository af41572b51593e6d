Imports System.Threading

''' <summary>
''' The child process in which WindowTests clicks Exit, since Exit ends the whole process: with the
''' radio and a melody playing and the stations file gone, it clicks Exit and, as the process ends,
''' prints the radio's and the melody's status and whether the single-instance lock is free.
''' </summary>
Module ExitRun

    Sub Main()
        SettingsStore.Default.Reset()
        Dim form As MainForm = ShowForm()
        form.ButtonX6.PerformClick()
        PlaybackHelper.PlayMelody(MainForm.StationsFile, 0, 0)
        IO.File.Delete(MainForm.StationsFile)
        AddHandler AppDomain.CurrentDomain.ProcessExit,
            Sub()
                Dim free As Boolean
                Dim other As New Thread(Sub() free = New Mutex(False, "___zalroto").WaitOne(0))
                other.Start()
                other.Join()
                Console.Write(String.Join(",", form.Player.status, PlaybackHelper.Status, free))
            End Sub
        form.ButtonX17.PerformClick()
    End Sub

End Module
