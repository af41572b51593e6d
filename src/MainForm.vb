Imports System.Threading
Imports System.Collections.ObjectModel
Imports WMPLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Timer1 and the other System.Windows.Forms.Timer fields raise Tick on the UI thread through
    ''' the message loop, so their handlers can change these controls directly without Invoke. A
    ''' Tick is delayed while that thread is busy, and a timer raises nothing until Enabled is True
    ''' or Start is called.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' WithEvents on each control field attaches any Handles clause naming it when the field is
    ''' assigned. Reassigning the field moves those handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ExpandableSplitter1 As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents expandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents expandablePanel4 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents itemPanel1 As DevComponents.DotNetBar.ItemPanel

    Friend WithEvents ExpandablePanel3 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ItemPanel2 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ComboBoxEx1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem1 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem2 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem3 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem4 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem5 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem6 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem7 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem8 As DevComponents.Editors.ComboItem

    Friend WithEvents ComboItem10 As DevComponents.Editors.ComboItem
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ColorPalettePicker1 As DevComponents.DotNetBar.ColorPickerDropDown

    Friend WithEvents expandablePanel2 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TimeSelector1 As DevComponents.Editors.DateTimeAdv.TimeSelector
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ExpandablePanel5 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents CheckBoxX2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX5 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX4 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX8 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX7 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX6 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ExpandablePanel6 As DevComponents.DotNetBar.ExpandablePanel

    Friend WithEvents ComboBoxEx2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SwitchButton1 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBoxX1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents CheckBoxX1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonX4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents ExpandablePanel7 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ItemPanel3 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ButtonX5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ComboBoxEx3 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ComboItem11 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem12 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem13 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem14 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem15 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem16 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem17 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem18 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem19 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem20 As DevComponents.Editors.ComboItem
    Friend WithEvents ButtonX6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBoxX2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX

    Friend WithEvents ButtonX10 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' These are declared as CheckBoxX despite their names. Any one-of-three behaviour comes
    ''' from how they are configured, not from their type.
    ''' </summary>
    Friend WithEvents RadioButton1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RadioButton2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RadioButton3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents SwitchButton2 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents TextBoxX3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX12 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX11 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX13 As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' OpenFileDialog1 reports a choice only through the DialogResult returned by ShowDialog. On
    ''' Cancel, FileName is not updated, so that result decides whether FileName holds a new
    ''' selection.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ButtonX14 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    ''' <summary>
    ''' NotifyIcon1 shows its icon in the notification area only while Visible is True and an Icon
    ''' is set. It is separate from the form's window, so hiding or minimizing the form does not
    ''' remove it.
    ''' </summary>
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ComboItem21 As DevComponents.Editors.ComboItem
    Friend WithEvents CheckBoxX9 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents CheckBoxX10 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TimeSelector2 As DevComponents.Editors.DateTimeAdv.TimeSelector
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents CheckBoxX11 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' ListView items refer to pictures by index or key in an assigned ImageList, such as
    ''' ImageList1.
    ''' </summary>
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents ExpandableSplitter2 As DevComponents.DotNetBar.ExpandableSplitter
    ''' <summary>
    ''' SplitContainer1 always has exactly two panels, reached through its own Panel1 and Panel2
    ''' properties. These are different objects from this form's Panel1 and Panel2 fields despite
    ''' the matching names.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Timer8 As System.Windows.Forms.Timer
    Friend WithEvents ButtonX15 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX16 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBoxX4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Timer9 As System.Windows.Forms.Timer
    Friend WithEvents CheckBoxX12 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Line1 As DevComponents.DotNetBar.Controls.Line
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents CheckBoxX13 As DevComponents.DotNetBar.Controls.CheckBoxX
    ''' <summary>
    ''' LinkLabel1 navigates nowhere by itself: clicking it raises LinkClicked, and any action comes
    ''' from a handler of that event.
    ''' </summary>
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ExpandablePanel8 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ItemPanel4 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelX26 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX25 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX24 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX23 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX28 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX27 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX30 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX29 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX32 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX31 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX34 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX33 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX17 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX37 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Timer10 As System.Windows.Forms.Timer
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ComboItem22 As DevComponents.Editors.ComboItem

#Region "Structure And Variable(s) Declarations"
    ''' <summary>
    ''' Color is a structure, so _displayColor starts as Color.Empty rather than Nothing, and
    ''' assigning it copies the value. Color.Empty is unequal to Color.FromArgb(0, 0, 0, 0) under
    ''' Equals, because Color equality also compares how the colour was created.
    ''' </summary>
    Private _displayColor As System.Drawing.Color
    ''' <summary>
    ''' Shared, so one mutex reference exists per process and is seen by every MainForm instance.
    ''' While this static field holds it, the object stays reachable, so the garbage collector
    ''' cannot finalize it and close its handle early.
    ''' </summary>
    Private Shared _singleInstanceMutex As Mutex
    ''' <summary>
    ''' ReadOnlyCollection blocks Add and Remove through this reference, but it wraps its source
    ''' list without copying it. Later changes to that list therefore show up here. The field is
    ''' Nothing until assigned.
    ''' </summary>
    Private _mediaFiles As ReadOnlyCollection(Of String)
    ''' <summary>
    ''' Player wraps the Windows Media Player COM control. WithEvents lets Handles clauses receive
    ''' its events, such as PlayStateChange, for whichever player object the field currently refers
    ''' to.
    ''' </summary>
    Friend WithEvents Player As WMPLib.WindowsMediaPlayer
    ''' <summary>
    ''' ArrayList stores elements as Object, so values read from _radioItems need a cast or late
    ''' binding. A wrong element type shows up only at run time, as an InvalidCastException.
    ''' </summary>
    Private _radioItems As ArrayList
    ''' <summary>
    ''' _currentRadioUrl and _slotTimeLeft start as Nothing, so any member reading them before they
    ''' are assigned gets Nothing.
    ''' </summary>
    Private _currentRadioUrl As String
    ''' <summary>
    ''' Short holds only -32768 to 32767, so CShort on a value outside that range, such as 40000,
    ''' throws OverflowException instead of wrapping.
    ''' </summary>
    Private _brightness As Short
    ''' <summary>
    ''' _alarmMinutesLeft, _mayRepeat, _countdown and _refreshCountdown have no initializer and
    ''' start at 0 for each new form. _skipToday and _alarmMuted start as False.
    ''' </summary>
    Private _alarmMinutesLeft As Integer
    Private _mayRepeat As Integer
    Private _skipToday As Boolean
    Private _alarmMuted As Boolean
    ''' <summary>
    ''' _repeatCountdown is the only counter with an initializer. VB runs field initializers in each
    ''' instance constructor right after the base constructor, so every new MainForm starts it at 3
    ''' while the other counters start at 0.
    ''' </summary>
    Private _repeatCountdown As Integer = 3
    Private _slotTimeLeft As String
    Private _countdown As Integer
    Private _refreshCountdown As Integer

    ''' <summary>
    ''' Declare creates a platform invoke into psapi.dll. EmptyWorkingSet asks Windows to remove as
    ''' many pages as possible from the given process's working set and returns nonzero on success.
    ''' Trimmed pages are faulted back in when next touched, so the call lowers the reported working
    ''' set without reducing the memory the process actually uses.
    ''' </summary>
    Private Declare Function EmptyWorkingSet Lib "psapi.dll" (ByVal hProcess As Integer) As Integer
#End Region

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over Dispose by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even when disposing a component throws, so
        ' the form's window handle and base resources are still released before the exception
        ' propagates.
        Try
            ' disposing is True only on an explicit Dispose call. On the finalizer path it is
            ' False and other managed objects may already be finalized, so _components is touched
            ' only in the first case. The IsNot Nothing test covers a form whose container was
            ' never created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
