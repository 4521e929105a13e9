Imports slnSerialPortMouse

' The windows of both forms run on one thread at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives frmMouseForm and Rs232 against pseudo-terminals. Rs232 opens a port named COM1, and these
''' tests put a link by that name in the current directory.
''' </summary>
Public Class SerialMouseTests

    Public Sub New()
        ' stubs/serialmouse.sh puts COM1 and the stand-in mouse's other end in this folder.
        Environment.CurrentDirectory = Environment.GetEnvironmentVariable("SERIAL_MOUSE")
    End Sub

    ''' <summary>
    ''' Pumps window messages until the text matches or 10 seconds pass; the final assert makes a
    ''' timeout fail with the expected and actual text.
    ''' </summary>
    Private Sub WaitFor(ByVal ctlBox As Control, ByVal strText As String)
        Dim dteDeadline = Now.AddSeconds(10)
        While ctlBox.Text <> strText AndAlso Now < dteDeadline
            Application.DoEvents()
        End While
        Assert.Equal(strText, ctlBox.Text)
    End Sub

    <Fact>
    Public Sub ShowsSixBytesAPacketAndButton1ClearsTheText()
        Assert.True(IO.File.Exists("COM1"), "run the tests under stubs/serialmouse.sh")
        Using frmMouse As New frmMouseForm
            frmMouse.Show()
            Dim ctlBox = frmMouse.Controls("lblDisplay")
            ' The display groups bytes six to a packet: 1 to 255 show, while 7 and 8 wait. After
            ' the clear, four more bytes complete 7 to 12.
            IO.File.WriteAllBytes("mouse", {1, 2, 3, 200, 5, 255, 7, 8})
            WaitFor(ctlBox, "1 - 2 - 3 - 200 - 5 - 255")
            ' The clear is checked straight away, without pumping messages.
            CType(frmMouse.Controls("Button1"), Button).PerformClick()
            Assert.Equal("", ctlBox.Text)
            IO.File.WriteAllBytes("mouse", {9, 10, 11, 12})
            WaitFor(ctlBox, "7 - 8 - 9 - 10 - 11 - 12")
        End Using
    End Sub

    ' A mouse of its own on socat's standard input, in another folder; socat ends when its
    ' input closes, or when the port is closed.
    Private Function StartMouse() As Process
        Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "lostmouse")).FullName
        ' The old link is removed so the loop below waits for the new socat's link.
        IO.File.Delete("COM1")
        ' The wait-slave option makes socat hold until the form opens the other end of the pty.
        Dim psiMouse As New ProcessStartInfo("socat", "PTY,link=COM1,raw,echo=0,wait-slave STDIO")
        psiMouse.UseShellExecute = False
        psiMouse.RedirectStandardInput = True
        psiMouse.RedirectStandardOutput = True
        Dim prcMouse = Process.Start(psiMouse)
        ' Polls every 100 ms with no time limit.
        While Not IO.File.Exists("COM1")
            Threading.Thread.Sleep(100)
        End While
        Return prcMouse
    End Function

    <Fact>
    Public Sub ALostMouseShowsInTheStatusAndClosingTheFormClosesThePort()
        Dim prcMouse = StartMouse()
        Using frmMouse As New frmMouseForm
            frmMouse.Show()
            ' Ending socat's input ends socat, so the form's next read fails and its status must
            ' show the error text.
            prcMouse.StandardInput.Close()
            WaitFor(frmMouse.Controls("lblStatus"), "Input/output error")
        End Using
        prcMouse = StartMouse()
        Using frmMouse As New frmMouseForm
            frmMouse.Show()
            ' BaseStream writes the raw bytes, with no text encoding in the way.
            prcMouse.StandardInput.BaseStream.Write({1, 2, 3, 4, 5, 6}, 0, 6)
            prcMouse.StandardInput.BaseStream.Flush()
            WaitFor(frmMouse.Controls("lblDisplay"), "1 - 2 - 3 - 4 - 5 - 6")
        End Using
        ' Passes only if disposing the form closed the port, which lets socat end.
        Assert.True(prcMouse.WaitForExit(5000), "the port stays open")
    End Sub

    <Fact>
    Public Sub OpenThrowsWithoutThePortAndReadReturnsMinusOneWithNothingWaiting()
        Dim rsPort As New Rs232
        ' No COM9 link exists in this folder, so Open must throw. COM1 then opens, and with no
        ' bytes waiting, Read returns -1 without blocking.
        Assert.ThrowsAny(Of Exception)(Sub() rsPort.Open(9, 1200, 8, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, 4096))
        rsPort.Open(1, 1200, 8, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, 4096)
        Assert.Equal(-1, rsPort.Read(1))
    End Sub

End Class
