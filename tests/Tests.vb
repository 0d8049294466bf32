''' <summary>
''' Runs the program as a separate dotnet process and checks its exit code; one test links a socat
''' pseudo-terminal as COM1 and compares the bytes socat received.
''' </summary>
Public Class Tests
    Function Run(args As String) As Integer
        Dim program = Process.Start("dotnet", "ladeauf.dll " & args)
        program.WaitForExit()
        Return program.ExitCode
    End Function

    <Fact>
    Sub WritesToDisplay()
        Dim display = Process.Start(New ProcessStartInfo("socat", "-u pty,raw,link=COM1 -") With {.RedirectStandardOutput = True})
        ' Waits until socat has created the COM1 link, so the program does not try to open a
        ' missing port.
        Do Until IO.File.Exists("COM1") : Threading.Thread.Sleep(50) : Loop
        Assert.Equal(0, Run("1 12,50"))
        Threading.Thread.Sleep(500)
        ' Killing socat ends its output, which lets ReadToEnd return.
        Process.Start("kill", CStr(display.Id)).WaitForExit()
        Assert.Equal(Chr(27) & "I12,50 EURO" & Space(10) & "Vielen Dank!" & Chr(22), display.StandardOutput.ReadToEnd())
    End Sub

    <Fact>
    Sub PortZeroEnds()
        Assert.Equal(0, Run("0 12,50"))
    End Sub
End Class
