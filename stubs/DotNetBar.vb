' Stand-in for DevComponents DotNetBar, which no registry serves: the controls and members the
' program calls, built on the plain Windows Forms controls.
Namespace DevComponents.DotNetBar

    Public Class LabelX
        Inherits Label
    End Class

    Public Class ButtonX
        Inherits Button
    End Class

    Public Class ItemPanel
    End Class

    Public Class ExpandableSplitter
    End Class

    Public Class ExpandedChangeEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>A panel under a title bar; a click on the bar or Expanded = False folds it to the bar.</summary>
    Public Class ExpandablePanel
        Inherits Panel

        Private ReadOnly _title As New Label With {.Dock = DockStyle.Top, .Height = 24, .BackColor = Color.DimGray}
        Private _expanded As Boolean = True
        Private _expandedHeight As Integer

        Public Event ExpandedChanged(ByVal sender As Object, ByVal e As ExpandedChangeEventArgs)

        Public Sub New()
            Controls.Add(_title)
            AddHandler _title.Click, Sub() Expanded = Not Expanded
        End Sub

        Public Property TitleText As String
            Get
                Return _title.Text
            End Get
            Set(ByVal value As String)
                _title.Text = value
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(ByVal value As Boolean)
                If value = _expanded Then Return
                _expanded = value
                If value Then
                    Height = _expandedHeight
                Else
                    _expandedHeight = Height
                    Height = _title.Height
                End If
                RaiseEvent ExpandedChanged(Me, New ExpandedChangeEventArgs())
            End Set
        End Property
    End Class

    ''' <summary>A button that shows its colour and lets the user pick another.</summary>
    Public Class ColorPickerDropDown
        Inherits Button

        Private _selectedColor As Color

        Public Event SelectedColorChanged As EventHandler

        Public Property SelectedColor As Color
            Get
                Return _selectedColor
            End Get
            Set(ByVal value As Color)
                _selectedColor = value
                BackColor = value
                RaiseEvent SelectedColorChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Using dialog As New ColorDialog With {.Color = _selectedColor}
                If dialog.ShowDialog() = DialogResult.OK Then SelectedColor = dialog.Color
            End Using
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    Public Class TextBoxX
        Inherits TextBox
    End Class

    Public Class ComboBoxEx
        Inherits ComboBox
    End Class

    Public Class Line
    End Class

    Public Enum eCheckBoxStyle
        CheckBox
        RadioButton
    End Enum

    ''' <summary>A check box; in radio style, checking it unchecks its radio-style siblings.</summary>
    Public Class CheckBoxX
        Inherits CheckBox

        Public Property CheckBoxStyle As eCheckBoxStyle

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If CheckBoxStyle = eCheckBoxStyle.RadioButton AndAlso Checked Then Return
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            If Checked AndAlso CheckBoxStyle = eCheckBoxStyle.RadioButton AndAlso Parent IsNot Nothing Then
                For Each sibling As CheckBoxX In Parent.Controls.OfType(Of CheckBoxX)()
                    If sibling IsNot Me AndAlso sibling.CheckBoxStyle = eCheckBoxStyle.RadioButton Then sibling.Checked = False
                Next
            End If
            MyBase.OnCheckedChanged(e)
        End Sub
    End Class

    ''' <summary>An on/off switch: Value is its state.</summary>
    Public Class SwitchButton
        Inherits CheckBox

        Public Event ValueChanged As EventHandler

        Public Sub New()
            Appearance = Appearance.Button
        End Sub

        Public Property Value As Boolean
            Get
                Return Checked
            End Get
            Set(ByVal value As Boolean)
                Checked = value
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            MyBase.OnCheckedChanged(e)
            RaiseEvent ValueChanged(Me, e)
        End Sub
    End Class

End Namespace

Namespace DevComponents.Editors

    Public Class ComboItem
    End Class

End Namespace

Namespace DevComponents.Editors.DateTimeAdv

    ''' <summary>A time of day editor: SelectedTime is the time shown, in whole seconds.</summary>
    Public Class TimeSelector
        Inherits DateTimePicker

        Public Event SelectedTimeChanged As EventHandler

        Public Sub New()
            Format = DateTimePickerFormat.Time
            ShowUpDown = True
            Value = Date.Today
        End Sub

        Public Property SelectedTime As TimeSpan
            Get
                Return Value.TimeOfDay
            End Get
            Set(ByVal value As TimeSpan)
                Me.Value = Date.Today + value
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            MyBase.OnValueChanged(e)
            RaiseEvent SelectedTimeChanged(Me, e)
        End Sub
    End Class

End Namespace
