''' <summary>Help, and Exit through the program started as a user starts it.</summary>
Public Class ProgramTests
    <Fact>
    Public Sub HelpComplainsOnlyWhenItsPageIsMissing()
        Run(Sub()
                Answering({}, Sub() Main.helpBut.PerformClick())
                IO.Directory.Move(IO.Path.Combine(Folder, "help"), IO.Path.Combine(Folder, "help-away"))
                Try
                    Answering({"OK"}, Sub() Main.helpBut.PerformClick())
                Finally
                    IO.Directory.Move(IO.Path.Combine(Folder, "help-away"), IO.Path.Combine(Folder, "help"))
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub DoneExitEndsTheProgram()
        Dim exe As String = GetType(memoForm).Assembly.Location
        Run(Sub() Assert.NotNull(exe))
        Dim start As New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False, .WorkingDirectory = Folder}
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using program As Process = Process.Start(start)
            Try
                Using user As Process = Process.Start("xdotool", "search --sync --name ""Memo Mail - Memo Office"" mousemove --sync --window %1 300 120 click 1 sleep 0.5 key alt+x")
                    Assert.True(user.WaitForExit(30000))
                End Using
                Assert.True(program.WaitForExit(15000))
                Assert.Equal(0, program.ExitCode)
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub
End Class
