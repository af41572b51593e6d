''' <summary>
''' Looks up the program's own strings. The owner keeps them hidden and forbids decoding them, so jk
''' hands its argument back unchanged.
''' </summary>
Public Module StringLookup

    Public Function jk(ByVal s As String) As String
        Return s
    End Function

End Module
