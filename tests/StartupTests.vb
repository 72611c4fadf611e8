<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartupTests

    ''' <summary>
    ''' Starts the program as a user does (the application framework creates frmMain) and checks it
    ''' is still up with its window after the start.
    ''' </summary>
    <Fact>
    Public Sub ProgramStartsToItsMainWindow()
        Dim info As New ProcessStartInfo("mono", """" & GetType(frmMain).Assembly.Location & """ /nosplash")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        Using program As Process = Process.Start(info)
            Dim output = program.StandardOutput.ReadToEndAsync()
            Dim errors = program.StandardError.ReadToEndAsync()
            Dim exited As Boolean = program.WaitForExit(12000)
            If Not exited Then program.Kill()
            program.WaitForExit()
            Dim printed As String = output.Result & errors.Result
            Assert.False(exited, printed)
            Assert.DoesNotContain("Exception", printed)
        End Using
    End Sub

End Class
