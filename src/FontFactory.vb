''' <summary>
''' Makes the display fonts: font number index (the setting srift) at the given size and style.
''' </summary>
Public Module FontFactory

    Private ReadOnly Families As String() = {"Microsoft Sans Serif", "Arial", "Tahoma", "Verdana", "Courier New", "Times New Roman",
                                             "Georgia", "Trebuchet MS", "Segoe UI", "Impact", "Consolas"}

    Public Function Create(ByVal size As Single, ByVal style As FontStyle, ByVal index As Integer) As Font
        Return New Font(Families(index), size, style)
    End Function

End Module
