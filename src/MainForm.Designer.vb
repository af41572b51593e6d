Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer: creates the controls, lays them out and wires their handlers.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.Player = New WMPLib.WindowsMediaPlayer()
        Me.Timer1 = NewTimer(1000, True, AddressOf UpdateClock)
        Me.Timer2 = NewTimer(1000, True, AddressOf RefreshLayout)
        Me.Timer3 = NewTimer(500, False, AddressOf ToggleClockIcon)
        Me.Timer4 = NewTimer(500, False, AddressOf ToggleRadioIcon)
        Me.Timer5 = NewTimer(60000, False, AddressOf TickAlarmLengthCountdown)
        Me.Timer6 = NewTimer(60000, False, AddressOf TickRepeatCountdown)
        Me.Timer7 = NewTimer(1000, False, AddressOf CheckAlarmElapsed)
        Me.Timer8 = NewTimer(10000, False, AddressOf OnStepTimerTick)
        Me.Timer9 = NewTimer(10000, True, AddressOf OnCycleTick)
        Me.Timer10 = NewTimer(60000, True, AddressOf OnCountdownTick)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me._components) With {.Icon = My.Resources.candy_clock, .Visible = True}
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()

        Me.SuspendLayout()
        Me.BackColor = Color.Black
        Me.ForeColor = Color.White
        Me.ClientSize = New Size(1100, 620)

        ' Middle: the clock and its lines, the icons, the slots and the title-bar labels.
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX() With {.TextAlign = ContentAlignment.MiddleCenter, .Font = New Font("Microsoft Sans Serif", 90.0F)}
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX() With {.TextAlign = ContentAlignment.MiddleCenter, .Font = New Font("Microsoft Sans Serif", 18.0F)}
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX() With {.TextAlign = ContentAlignment.MiddleCenter}
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX() With {.TextAlign = ContentAlignment.MiddleCenter}
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox() With {.Image = My.Resources.clock, .BackColor = Color.DimGray}
        Me.PictureBox2 = New System.Windows.Forms.PictureBox() With {.Image = My.Resources.radio_2_gray, .BackColor = Color.DimGray}
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Place(Me.LabelX3, Me, 270, 30, 560, 200)
        Place(Me.LabelX7, Me, 270, 230, 560, 40)
        Place(Me.LabelX1, Me, 270, 270, 560, 25)
        Place(Me.LabelX11, Me, 270, 295, 560, 25)
        Place(Me.LabelX9, Me, 270, 330, 280, 20)
        Place(Me.LabelX8, Me, 550, 330, 280, 20)
        Place(Me.PictureBox1, Me, 270, 360, 50, 50)
        Place(Me.PictureBox2, Me, 330, 360, 50, 50)
        Place(Me.LabelX15, Me, 270, 430, 80, 25, "00:05:00")
        Place(Me.LabelX16, Me, 355, 430, 80, 25, "00:10:00")
        Place(Me.LabelX17, Me, 440, 430, 80, 25)
        Place(Me.LabelX18, Me, 525, 430, 80, 25)
        Place(Me.LabelX19, Me, 610, 430, 120, 25)
        Place(Me.LabelX20, Me, 780, 0, 25, 25, "_")
        Place(Me.LabelX22, Me, 805, 0, 25, 25, "X")

        ' Left: the alarm and the melodies.
        Me.expandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel() With {.TitleText = "Alarm"}
        Me.SwitchButton2 = New DevComponents.DotNetBar.Controls.SwitchButton() With {.Value = True}
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.expandablePanel2 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TimeSelector1 = New DevComponents.Editors.DateTimeAdv.TimeSelector()
        Me.ExpandablePanel5 = New DevComponents.DotNetBar.ExpandablePanel() With {.TitleText = "Days"}
        Me.CheckBoxX2 = New DevComponents.DotNetBar.Controls.CheckBoxX() With {.Checked = True}
        Me.CheckBoxX3 = New DevComponents.DotNetBar.Controls.CheckBoxX() With {.Checked = True}
        Me.CheckBoxX4 = New DevComponents.DotNetBar.Controls.CheckBoxX() With {.Checked = True}
        Me.CheckBoxX5 = New DevComponents.DotNetBar.Controls.CheckBoxX() With {.Checked = True}
        Me.CheckBoxX6 = New DevComponents.DotNetBar.Controls.CheckBoxX() With {.Checked = True}
        Me.CheckBoxX7 = New DevComponents.DotNetBar.Controls.CheckBoxX() With {.Checked = True}
        Me.CheckBoxX8 = New DevComponents.DotNetBar.Controls.CheckBoxX() With {.Checked = True}
        Me.CheckBoxX12 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX10 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.TimeSelector2 = New DevComponents.Editors.DateTimeAdv.TimeSelector()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.ButtonX11 = New DevComponents.DotNetBar.ButtonX()
        Me.TextBoxX3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ButtonX12 = New DevComponents.DotNetBar.ButtonX()
        Me.CheckBoxX11 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ButtonX15 = New DevComponents.DotNetBar.ButtonX()
        Me.ExpandablePanel6 = New DevComponents.DotNetBar.ExpandablePanel() With {.TitleText = "Melody"}
        Me.ComboBoxEx2 = New DevComponents.DotNetBar.Controls.ComboBoxEx() With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX5 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX13 = New DevComponents.DotNetBar.ButtonX()
        Me.RadioButton1 = New DevComponents.DotNetBar.Controls.CheckBoxX() With {.CheckBoxStyle = DevComponents.DotNetBar.Controls.eCheckBoxStyle.RadioButton}
        Me.RadioButton2 = New DevComponents.DotNetBar.Controls.CheckBoxX() With {.CheckBoxStyle = DevComponents.DotNetBar.Controls.eCheckBoxStyle.RadioButton}
        Me.RadioButton3 = New DevComponents.DotNetBar.Controls.CheckBoxX() With {.CheckBoxStyle = DevComponents.DotNetBar.Controls.eCheckBoxStyle.RadioButton}
        Me.CheckBoxX1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.SwitchButton1 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.TextBoxX1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Place(Me.expandablePanel1, Me, 0, 0, 265, 620)
        Place(Me.expandablePanel2, Me.expandablePanel1, 8, 60, 249, 60)
        Place(Me.TimeSelector1, Me.expandablePanel2, 4, 30, 120, 24)
        Me.expandablePanel2.Expanded = False
        Place(Me.SwitchButton2, Me.expandablePanel1, 8, 30, 100, 26, "Alarm")
        Place(Me.LabelX14, Me.expandablePanel1, 120, 30, 135, 26)
        Place(Me.ExpandablePanel5, Me.expandablePanel1, 8, 90, 249, 84)
        Place(Me.CheckBoxX2, Me.ExpandablePanel5, 4, 28, 60, 24, "Mon")
        Place(Me.CheckBoxX3, Me.ExpandablePanel5, 64, 28, 60, 24, "Tue")
        Place(Me.CheckBoxX4, Me.ExpandablePanel5, 124, 28, 60, 24, "Wed")
        Place(Me.CheckBoxX5, Me.ExpandablePanel5, 184, 28, 60, 24, "Thu")
        Place(Me.CheckBoxX6, Me.ExpandablePanel5, 4, 54, 60, 24, "Fri")
        Place(Me.CheckBoxX7, Me.ExpandablePanel5, 64, 54, 60, 24, "Sat")
        Place(Me.CheckBoxX8, Me.ExpandablePanel5, 124, 54, 60, 24, "Sun")
        Place(Me.CheckBoxX12, Me.expandablePanel1, 8, 180, 249, 24, "Skip noted days")
        Place(Me.CheckBoxX10, Me.expandablePanel1, 8, 208, 110, 24, "Second alarm")
        Place(Me.TimeSelector2, Me.expandablePanel1, 120, 208, 120, 24)
        Place(Me.LabelX13, Me.expandablePanel1, 8, 234, 249, 20)
        Place(Me.ButtonX11, Me.expandablePanel1, 8, 258, 30, 26, "-")
        Place(Me.TextBoxX3, Me.expandablePanel1, 42, 260, 50, 24)
        Place(Me.ButtonX12, Me.expandablePanel1, 96, 258, 30, 26, "+")
        Place(Me.CheckBoxX11, Me.expandablePanel1, 135, 258, 120, 26, "Repeat")
        Place(Me.ButtonX15, Me.expandablePanel1, 8, 290, 249, 28, "Stop alarm")
        Place(Me.ExpandablePanel6, Me.expandablePanel1, 8, 326, 249, 200)
        Place(Me.ComboBoxEx2, Me.ExpandablePanel6, 4, 28, 241, 24)
        Place(Me.ButtonX3, Me.ExpandablePanel6, 4, 56, 58, 26, "Import")
        Place(Me.ButtonX4, Me.ExpandablePanel6, 64, 56, 58, 26, "Delete")
        Place(Me.ButtonX5, Me.ExpandablePanel6, 124, 56, 58, 26, "Play")
        Place(Me.ButtonX13, Me.ExpandablePanel6, 184, 56, 58, 26, "Stop")
        Place(Me.RadioButton1, Me.ExpandablePanel6, 4, 86, 80, 24, "Repeat")
        Place(Me.RadioButton2, Me.ExpandablePanel6, 84, 86, 80, 24, "Once")
        Place(Me.RadioButton3, Me.ExpandablePanel6, 164, 86, 80, 24, "All")
        Place(Me.CheckBoxX1, Me.ExpandablePanel6, 4, 112, 241, 24, "Melody only")
        Place(Me.SwitchButton1, Me.ExpandablePanel6, 4, 140, 100, 26, "Radio")
        Place(Me.ButtonX1, Me.ExpandablePanel6, 4, 170, 30, 26, "-")
        Place(Me.TextBoxX1, Me.ExpandablePanel6, 38, 172, 50, 24)
        Place(Me.ButtonX2, Me.ExpandablePanel6, 92, 170, 30, 26, "+")

        ' Right: the radio and the display.
        Me.expandablePanel4 = New DevComponents.DotNetBar.ExpandablePanel() With {.TitleText = "Radio"}
        Me.ComboBoxEx3 = New DevComponents.DotNetBar.Controls.ComboBoxEx() With {.DropDownStyle = ComboBoxStyle.DropDownList, .DisplayMember = "Text"}
        Me.ButtonX10 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX14 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX6 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX7 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX8 = New DevComponents.DotNetBar.ButtonX()
        Me.TextBoxX2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ButtonX9 = New DevComponents.DotNetBar.ButtonX()
        Me.ColorPalettePicker1 = New DevComponents.DotNetBar.ColorPickerDropDown()
        Me.CheckBoxX9 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX13 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ButtonX16 = New DevComponents.DotNetBar.ButtonX()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox() With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX31 = New DevComponents.DotNetBar.LabelX()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.ButtonX17 = New DevComponents.DotNetBar.ButtonX()
        Place(Me.expandablePanel4, Me, 835, 0, 265, 620)
        Place(Me.ComboBoxEx3, Me.expandablePanel4, 8, 30, 249, 24)
        Place(Me.ButtonX10, Me.expandablePanel4, 8, 58, 60, 26, "Add")
        Place(Me.ButtonX14, Me.expandablePanel4, 70, 58, 60, 26, "Remove")
        Place(Me.ButtonX6, Me.expandablePanel4, 132, 58, 60, 26, "Play")
        Place(Me.ButtonX7, Me.expandablePanel4, 194, 58, 60, 26, "Stop")
        Place(Me.ButtonX8, Me.expandablePanel4, 8, 90, 30, 26, "-")
        Place(Me.TextBoxX2, Me.expandablePanel4, 42, 92, 50, 24)
        Place(Me.ButtonX9, Me.expandablePanel4, 96, 90, 30, 26, "+")
        Place(Me.ColorPalettePicker1, Me.expandablePanel4, 8, 122, 249, 26, "Colour")
        Place(Me.CheckBoxX9, Me.expandablePanel4, 8, 152, 120, 24, "Seconds")
        Place(Me.CheckBoxX13, Me.expandablePanel4, 130, 152, 127, 24, "Night dimming")
        Place(Me.ButtonX16, Me.expandablePanel4, 8, 180, 249, 26, "Brightness")
        Place(Me.ComboBox1, Me.expandablePanel4, 8, 212, 249, 24)
        Place(Me.LabelX21, Me.expandablePanel4, 8, 240, 249, 20)
        Place(Me.LabelX23, Me.expandablePanel4, 8, 262, 249, 20)
        Place(Me.LabelX25, Me.expandablePanel4, 8, 284, 249, 20)
        Place(Me.LabelX27, Me.expandablePanel4, 8, 306, 249, 20)
        Place(Me.LabelX29, Me.expandablePanel4, 8, 328, 249, 20)
        Place(Me.LabelX31, Me.expandablePanel4, 8, 350, 249, 20)
        Place(Me.PictureBox3, Me.expandablePanel4, 8, 376, 64, 64)
        Place(Me.ButtonX17, Me.expandablePanel4, 8, 580, 249, 28, "Exit")
        Me.ResumeLayout(False)

        AddHandler Me.Load, AddressOf MainForm_Load
        AddHandler Me.LabelX3.MouseDown, AddressOf OnMaximizeMouseDown
        AddHandler Me.LabelX15.Click, AddressOf ToggleFirstAlarmSlot
        AddHandler Me.LabelX16.Click, AddressOf ToggleSecondAlarmSlot
        AddHandler Me.LabelX20.Click, AddressOf OnMinimizeClick
        AddHandler Me.LabelX22.Click, AddressOf OnCloseClick
        AddHandler Me.ButtonX1.Click, AddressOf DecreaseSoundVolume
        AddHandler Me.ButtonX2.Click, AddressOf IncreaseSoundVolume
        AddHandler Me.ButtonX8.Click, AddressOf DecreaseRadioVolume
        AddHandler Me.ButtonX9.Click, AddressOf IncreaseRadioVolume
        AddHandler Me.ButtonX11.Click, AddressOf DecreaseMinuteSound
        AddHandler Me.ButtonX12.Click, AddressOf IncreaseMinuteSound
        AddHandler Me.ButtonX3.Click, AddressOf ImportSoundFile
        AddHandler Me.ButtonX4.Click, AddressOf DeleteSoundFile
        AddHandler Me.ButtonX5.Click, AddressOf PlaySelectedSound
        AddHandler Me.ButtonX13.Click, AddressOf OnStopPlaybackClick
        AddHandler Me.ButtonX6.Click, AddressOf StartRadio
        AddHandler Me.ButtonX7.Click, AddressOf StopRadio
        AddHandler Me.ButtonX10.Click, AddressOf ShowAddStationForm
        AddHandler Me.ButtonX14.Click, AddressOf RemoveSelectedRadio
        AddHandler Me.ButtonX15.Click, AddressOf StopAlarm
        AddHandler Me.ButtonX16.Click, AddressOf ToggleBrightness
        AddHandler Me.ButtonX17.Click, AddressOf CleanupAndExit
        AddHandler Me.SwitchButton2.ValueChanged, AddressOf LoadSoundFiles
        AddHandler Me.SwitchButton1.ValueChanged, AddressOf SaveMelodyChoice
        AddHandler Me.TimeSelector1.SelectedTimeChanged, AddressOf OnTimeChanged
        AddHandler Me.TimeSelector2.SelectedTimeChanged, AddressOf SaveAlarmTime
        AddHandler Me.expandablePanel1.ExpandedChanged, AddressOf ApplyFontsForExpansion
        AddHandler Me.expandablePanel4.ExpandedChanged, AddressOf OnPanelExpandedChanged
        AddHandler Me.CheckBoxX9.CheckedChanged, AddressOf UpdateClockLabel
        AddHandler Me.CheckBoxX11.CheckedChanged, AddressOf SaveRepeatSetting
        AddHandler Me.CheckBoxX13.CheckedChanged, AddressOf SaveNightDimmingChoice
        AddHandler Me.RadioButton1.CheckedChanged, AddressOf OnRadioAChecked
        AddHandler Me.RadioButton2.CheckedChanged, AddressOf OnRadioBChecked
        AddHandler Me.RadioButton3.CheckedChanged, AddressOf OnRadioCChecked
        AddHandler Me.ComboBoxEx2.SelectedIndexChanged, AddressOf OnSoundSelectionChanged
        AddHandler Me.ComboBoxEx3.SelectedIndexChanged, AddressOf SaveSelectedRadioIndex
        AddHandler Me.PictureBox1.Click, AddressOf ToggleAlarmState
        AddHandler Me.PictureBox2.MouseDown, AddressOf OnPanelMouseDown
        AddHandler Me.ColorPalettePicker1.SelectedColorChanged, AddressOf OnColorChanged
    End Sub

    Private Function NewTimer(ByVal interval As Integer, ByVal enabled As Boolean, ByVal tick As EventHandler) As System.Windows.Forms.Timer
        Dim timer As New System.Windows.Forms.Timer(Me._components) With {.Interval = interval, .Enabled = enabled}
        AddHandler timer.Tick, tick
        Return timer
    End Function

    Private Shared Sub Place(ByVal control As Control, ByVal parent As Control, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, Optional ByVal text As String = Nothing)
        control.SetBounds(x, y, width, height)
        If text IsNot Nothing Then control.Text = text
        parent.Controls.Add(control)
    End Sub

End Class
