' Stand-in for Actipro's ColorPalettePicker, which no registry serves: the program casts it to
' DotNetBar's ColorPickerDropDown, so it is one.
Namespace ActiproSoftware.WinUICore

    Public Class ColorPalettePicker
        Inherits DevComponents.DotNetBar.ColorPickerDropDown
    End Class

End Namespace
