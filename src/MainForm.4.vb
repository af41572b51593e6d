Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub RefreshDisplay(page As Integer)
        Try
            Select Case ComboBox1.Text
                Case StringLookup.jk("")
                    LabelX11.Text = StringLookup.jk("")
                    LabelX21.Text = StringLookup.jk("")
                    LabelX23.Text = StringLookup.jk("")
                    LabelX25.Text = StringLookup.jk("")
                    LabelX27.Text = StringLookup.jk("")
                    LabelX29.Text = StringLookup.jk("")
                    LabelX31.Text = StringLookup.jk("")
                    PictureBox3.Enabled = False
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
                Case StringLookup.jk("")
                    LoadXmlEntry(StringLookup.jk(""), page)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnStepTimerTick(sender As Object, e As EventArgs)
        Static _pendingChanges As Integer = 1
        If _pendingChanges = 4 Then
            _pendingChanges = 0
        End If
        _pendingChanges += 1
        RefreshDisplay(_pendingChanges)
    End Sub

    Private Sub OnCountdownTick(sender As Object, e As EventArgs)
        Try
            If _countdown2 = 0 Then
                _countdown2 = 60
                RefreshDisplay(1)
            End If
            _countdown2 -= 1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnSoundSelectionChanged(sender As Object, e As EventArgs)
        SettingsStore.bc.sound = ComboBoxEx2.SelectedIndex
        SettingsStore.bc.Save()
    End Sub

    Private Sub OnCycleTick(sender As Object, e As EventArgs)
        Static _cycleIndex2 As Integer = 1
        Try
            If _cycleIndex2 < 4 Then
                _cycleIndex2 = _cycleIndex2 + 1
            Else
                _cycleIndex2 = 1
            End If
            RefreshDisplay(_cycleIndex2)
        Catch ex As Exception
        End Try
    End Sub

    Private Overloads Sub OnPaint(sender As Object, e As PaintEventArgs)

    End Sub

End Class

Friend NotInheritable Class ValueHolder

    Private _value As Integer

    Public Sub New(ByVal value As Integer)
        Me._value = value
    End Sub

End Class
