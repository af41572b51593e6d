' Stand-in for System.Management (WMI and the monitor behind it): this machine has no WMI classes,
' so a search finds none. Mono's own System.Management throws NotImplementedException instead.
Namespace System.Management

    Public Class ManagementScope
        Public Sub New(ByVal path As String)
        End Sub
    End Class

    Public Class SelectQuery
        Public Sub New(ByVal queryOrClassName As String)
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Implements IDisposable

        Public Sub New(ByVal scope As ManagementScope, ByVal query As SelectQuery)
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Return New ManagementObjectCollection()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable, IDisposable

        Private ReadOnly _found As New List(Of ManagementObject)

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _found.GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObject
        Public Function InvokeMethod(ByVal methodName As String, ByVal args As Object()) As Object
            Return Nothing
        End Function
    End Class

End Namespace
