Public Class StartTests

    ''' <summary>
    ''' Starts the built program as the README does and ends it after five seconds.
    ''' Mono's X11 driver may print "Could not set X locale modifiers", so only an exception
    ''' in the error output counts.
    ''' </summary>
    <Fact>
    Sub ProgramComesUpAndKeepsRunning()
        Dim exe As String = GetType(DXAFS_FileDivider.Form1).Assembly.Location
        Dim info As New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False, .RedirectStandardError = True}
        Dim errors As New System.Text.StringBuilder()
        Using program As Process = Process.Start(info)
            AddHandler program.ErrorDataReceived, Sub(sender, e) errors.Append(e.Data)
            program.BeginErrorReadLine()
            Dim exited As Boolean = program.WaitForExit(5000)
            If Not exited Then program.Kill()
            program.WaitForExit()
            Assert.False(exited)
            Assert.DoesNotContain("Exception", errors.ToString())
        End Using
    End Sub
End Class
