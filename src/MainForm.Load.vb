' Drives the main window's rotating display and its start-up state. Timer handlers step a page
' number through 1 to 4 and pass it to RefreshDisplay, which picks a source by the text of
' ComboBox1 and has LoadXmlEntry copy seven fields of that page's XML entry into seven labels. The
' load handler takes a named mutex so that a second instance ends at once, reads the tab-separated
' stations file that SaveStations writes, and restores controls and player volumes from
' SettingsStore. ReleaseSingleInstance gives the mutex back, and StopPlayers halts both the melody
' and the radio.
Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub RefreshDisplay(page As Integer)
        Try
            ' Select Case tests the cases top to bottom and runs only the first whose value equals
            ' the combo text, so a text that matches none leaves the labels as they were.
            Select Case ComboBox1.Text
                Case StringLookup.jk("")
                    ' This case sets the seven labels from lookups instead of from a document and
                    ' disables PictureBox3, undoing what LoadXmlEntry enables.
                    LabelX11.Text = StringLookup.jk("")
                    LabelX21.Text = StringLookup.jk("")
                    LabelX23.Text = StringLookup.jk("")
                    LabelX25.Text = StringLookup.jk("")
                    LabelX27.Text = StringLookup.jk("")
                    LabelX29.Text = StringLookup.jk("")
                    LabelX31.Text = StringLookup.jk("")
                    PictureBox3.Enabled = False
                Case StringLookup.jk("")
                    ' Each remaining case loads one source at the given page; if loading or
                    ' reading it throws, the exception is caught below and the labels keep
                    ' whatever was set before the throw.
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
        ' A Static local keeps its value between ticks. Starting at 1, the ticks pass 2, 3, 4,
        ' then 4 resets to 0 and becomes 1, so the cycle repeats every four ticks.
        Static _page As Integer = 1
        If _page = 4 Then
            _page = 0
        End If
        _page += 1
        RefreshDisplay(_page)
    End Sub

    Private Sub OnCountdownTick(sender As Object, e As EventArgs)
        Try
            ' The refresh runs only when the count reaches 0; it reloads to 60 and the decrement
            ' then leaves 59, so page 1 is redisplayed once every 60 ticks.
            If _refreshCountdown = 0 Then
                _refreshCountdown = 60
                RefreshDisplay(1)
            End If
            _refreshCountdown -= 1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnSoundSelectionChanged(sender As Object, e As EventArgs)
        ' The index rather than the text is stored, so the saved value refers to a position in the
        ' list, and Save writes it at once.
        SettingsStore.Default.sound = ComboBoxEx2.SelectedIndex
        SettingsStore.Default.Save()
    End Sub

    Private Sub OnCycleTick(sender As Object, e As EventArgs)
        ' This counter is separate from the one in OnStepTimerTick because each method has its own
        ' Static local. It gives the same order: 2, 3, 4, then 1.
        Static _page As Integer = 1
        Try
            If _page < 4 Then
                _page = _page + 1
            Else
                _page = 1
            End If
            RefreshDisplay(_page)
        Catch ex As Exception
        End Try
    End Sub

    Private Overloads Sub OnPaint(sender As Object, e As PaintEventArgs)

    End Sub

    ''' <summary>
    ''' The file sits in the program's own directory, so the load handler and SaveStations share one
    ''' path however the program was started.
    ''' </summary>
    Friend Shared ReadOnly StationsFile As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "stations.txt")

    Private Sub MainForm_Load(sender As Object, e As EventArgs)
        ' WaitOne(0) returns at once instead of waiting. It fails while another process holds the
        ' same named mutex, and End then stops this instance before any settings are applied.
        _singleInstanceMutex = New Threading.Mutex(False, "___zalroto")
        If Not _singleInstanceMutex.WaitOne(0) Then End
        _radioItems = New ArrayList()
        If IO.File.Exists(StationsFile) Then
            For Each line As String In IO.File.ReadAllLines(StationsFile)
                ' Each line is a name and a URL split on a tab, the same format SaveStations
                ' writes.
                Dim station As String() = line.Split(ControlChars.Tab)
                AddRadioItem(station(0), station(1))
            Next
        End If
        ' Math.Min keeps the saved index inside the list; with no items the result is -1, which
        ' leaves nothing selected.
        ComboBoxEx3.SelectedIndex = Math.Min(SettingsStore.Default.listrad, ComboBoxEx3.Items.Count - 1)
        ' Each control saves its setting when set, so every setting is read before the control that saves it changes it.
        TimeSelector2.SelectedTime = SettingsStore.Default.budite2
        TimeSelector1.SelectedTime = SettingsStore.Default.budite
        ColorPalettePicker1.SelectedColor = SettingsStore.Default.colors
        TextBoxX3.Text = SettingsStore.Default.minsound
        TextBoxX1.Text = SettingsStore.Default.valumsound
        ' The volumes go to the players as well as to the text boxes, so playback matches the
        ' shown values before any box is edited.
        PlaybackHelper.SetVolume(SettingsStore.Default.valumsound)
        TextBoxX2.Text = SettingsStore.Default.valumradio
        Player.settings.volume = SettingsStore.Default.valumradio
        CheckBoxX13.Checked = SettingsStore.Default.hortemno
        CheckBoxX11.Checked = SettingsStore.Default.pjtmin
        SwitchButton1.Value = SettingsStore.Default.rad_melod
        ' Only two stored values select RadioButton2 or RadioButton3; any other value, including
        ' one never saved, falls back to RadioButton1.
        Select Case SettingsStore.Default.RadioButton
            Case StringLookup.jk("m^[VP}JKKPQ" & ChrW(13))
                RadioButton2.Checked = True
            Case StringLookup.jk("m^[VP}JKKPQ" & ChrW(12))
                RadioButton3.Checked = True
            Case Else
                RadioButton1.Checked = True
        End Select
        ' The handler is called directly with no sender or event arguments, so it must not depend
        ' on either.
        LoadSoundFiles(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Writes the stations, a name and a URL a line, to the file beside the program.
    ''' </summary>
    Private Sub SaveStations()
        Dim lines As New List(Of String)
        For Each item As ListViewItem In _radioItems
            ' Column one is the item text and column two is its first subitem, which matches the
            ' split in the load handler.
            lines.Add(item.Text & ControlChars.Tab & item.SubItems(1).Text)
        Next
        IO.File.WriteAllLines(StationsFile, lines)
    End Sub

    ''' <summary>
    ''' Stops the melody and the radio.
    ''' </summary>
    Private Sub StopPlayers()
        PlaybackHelper.StopMelody()
        Player.controls.stop()
    End Sub

    Private Sub ReleaseSingleInstance()
        ' A mutex can be released only by the thread that owns it, so this has to run on the
        ' thread that acquired it in the load handler.
        _singleInstanceMutex.ReleaseMutex()
    End Sub

    ''' <summary>
    ''' Fills the display fields from the page-th entry of the XML document at source, a field an element.
    ''' </summary>
    Private Sub LoadXmlEntry(ByVal source As String, ByVal page As Integer)
        Dim document As New Xml.XmlDocument()
        document.Load(source)
        ' The page is 1-based, so page 1 takes the root's first child; that entry needs at least
        ' seven child nodes for the lines below.
        Dim fields As Xml.XmlNodeList = document.DocumentElement.ChildNodes(page - 1).ChildNodes
        LabelX11.Text = fields(0).InnerText
        LabelX21.Text = fields(1).InnerText
        LabelX23.Text = fields(2).InnerText
        LabelX25.Text = fields(3).InnerText
        LabelX27.Text = fields(4).InnerText
        LabelX29.Text = fields(5).InnerText
        LabelX31.Text = fields(6).InnerText
        ' The picture is enabled only after all seven labels are set, so a failure part way leaves
        ' it in its earlier state.
        PictureBox3.Enabled = True
    End Sub

End Class

''' <summary>
''' Holds one integer given at construction; the class has no other members.
''' </summary>
Friend NotInheritable Class ValueHolder

    Private _value As Integer

    Public Sub New(ByVal value As Integer)
        Me._value = value
    End Sub

End Class
