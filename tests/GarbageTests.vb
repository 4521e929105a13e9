''' <summary>
''' Runs slnTakeOutGarbage.exe under mono from the test's own folder and checks what it prints. Run
''' passes one argument, closes standard input at once, reads all output to the end and splits it on
''' line feeds, dropping empty lines. With no argument or "OFF", the program must print exactly
''' three lines, each starting with its label and followed by a whole number above zero. For "x",
''' the output must be only the message line.
''' </summary>
Public Class GarbageTests

    ' Runs the built program as a user does, with standard input closed.
    Private Function Run(ByVal strArgument As String) As String()
        Dim psiProgram As New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "slnTakeOutGarbage.exe") & """ " & strArgument)
        psiProgram.UseShellExecute = False
        psiProgram.RedirectStandardInput = True
        psiProgram.RedirectStandardOutput = True
        Using prcProgram = Process.Start(psiProgram)
            prcProgram.StandardInput.Close()
            Return prcProgram.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function

    <Theory>
    <InlineData("")>
    <InlineData("OFF")>
    Public Sub PrintsThreeReadingsAboveZero(ByVal strArgument As String)
        Dim strLabels = {"pre-instance RAM : ", "post-instance RAM : ", "Subroutine Exit RAM : "}
        Dim strLines = Run(strArgument)
        Assert.Equal(3, strLines.Length)
        For intLine = 0 To 2
            Assert.StartsWith(strLabels(intLine), strLines(intLine))
            Assert.True(CInt(strLines(intLine).Substring(strLabels(intLine).Length)) > 0, strLines(intLine))
        Next
    End Sub

    <Fact>
    Public Sub AWrongArgumentPrintsTheMessageAndNoReading()
        Assert.Equal({"Input either ON or OFF or else... no not or else"}, Run("x"))
    End Sub

End Class
