''' <summary>
''' Reads the Available MBytes counter three times: before and after DoIt fills a MemoryKiller
''' array, and again after DoIt returns. The OFF argument also forces a collection before that third
''' reading, so the two modes can be compared.
''' </summary>
Module Garbage

    Sub DoIt(ByRef pfcRam As PerformanceCounter)
        Console.WriteLine("pre-instance RAM : " _
         + pfcRam.NextValue.ToString)
        Dim intMemoryLoop As Integer
        Dim objMemoryKiller As New MemoryKiller
        ' Runs 10,000,001 times, writing every index in the array's 0 to 10000000 range.
        For intMemoryLoop = 0 To 10000000
            objMemoryKiller.Buzzsaw = intMemoryLoop
        Next
        Console.WriteLine("post-instance RAM : " _
         + pfcRam.NextValue.ToString)
    End Sub
    Sub main(ByVal strArgument As String)
        Dim pfcRam As New PerformanceCounter("Memory", _
            "Available MBytes")

        '   get some feedback... the best way is with an argument, rather than
        '   putting a readline within the subroutine!
        Select Case strArgument
            Case "ON"
                DoIt(pfcRam)
                Console.WriteLine("Subroutine Exit RAM : " _
                    + pfcRam.NextValue.ToString)
            Case "OFF"
                DoIt(pfcRam)
                ' Collects generations 0 through the counter object's current generation.
                GC.Collect(GC.GetGeneration(pfcRam))
                Console.WriteLine("Subroutine Exit RAM : " _
                    + pfcRam.NextValue.ToString)
            Case Else
                Console.WriteLine("Input either ON or OFF or else... no not or else")
        End Select
        ' Waits for input so the readings stay on screen.
        Console.Read()
    End Sub
    Sub main()
        ' With no argument, the no-collection case runs.
        main(If(Command() = "", "ON", Command()))

    End Sub

End Module
