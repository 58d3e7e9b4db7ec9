''' <summary>Help, and Exit through the program started as a user starts it.</summary>
Public Class ProgramTests
    <Fact>
    Public Sub HelpComplainsOnlyWhenItsPageIsMissing()
        Run(Sub()
                ' With the help folder in place, no answers are given, so no message is expected.
                Answering({}, Sub() Main.helpBut.PerformClick())
                ' The folder is moved aside so the help page is missing. Finally moves it back
                ' even when the assertion fails, so later tests still find it.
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
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MemoMail.exe")
        Run(Sub() Assert.True(IO.File.Exists(exe)))
        ' The built executable runs under mono as a separate process, started in the test Folder.
        Dim start As New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False, .WorkingDirectory = Folder}
        ' MONO_IOMAP=all makes Mono ignore case and path-separator differences in file paths.
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using program As Process = Process.Start(start)
            Try
                Dim window As String = ""
                ' Polls up to 60 times at 500 ms, about 30 seconds in all, for the titled window.
                ' LastOrDefault takes the last id xdotool prints, or Nothing when there is none.
                For tries As Integer = 1 To 60
                    window = Xdo("search --name ""Memo Mail - Memo Office""").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).LastOrDefault()
                    If window IsNot Nothing Then Exit For
                    Threading.Thread.Sleep(500)
                Next
                ' The pause lets the window finish drawing, and the click focuses it so that Alt+X
                ' reaches the program.
                Threading.Thread.Sleep(2000)
                Xdo("mousemove --sync --window " & window & " 300 120 click 1")
                Threading.Thread.Sleep(500)
                Xdo("key alt+x")
                ' The program must exit within 15 seconds with code 0. Finally kills it if it is
                ' still running.
                Assert.True(program.WaitForExit(15000))
                Assert.Equal(0, program.ExitCode)
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

    Private Function Xdo(ByVal args As String) As String
        Using xdotool As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Reading all of standard output before WaitForExit stops xdotool from blocking on a
            ' full pipe.
            Dim output As String = xdotool.StandardOutput.ReadToEnd()
            xdotool.WaitForExit()
            Return output
        End Using
    End Function
End Class
