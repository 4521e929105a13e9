' Stand-in for the Windows performance counter "Memory", "Available MBytes", which Mono lacks:
' it hands on to Mono's own counter of free physical memory, in bytes, and gives whole megabytes.
Class PerformanceCounter

    Private pfcMono As New System.Diagnostics.PerformanceCounter("Mono Memory", "Available Physical Memory")

    Public Sub New(ByVal strCategory As String, ByVal strCounter As String)
    End Sub

    Public Function NextValue() As Single
        Return pfcMono.RawValue \ 1048576
    End Function

End Class
