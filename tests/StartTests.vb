''' <summary>
''' Checks the state after start-up: the computer number, the company name, a user file of 3500
''' bytes, 50 sales entries, the SMTP host, and the letterhead for computer 01 with the company name
''' on its first line and in the window title.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartLoadsTheCompanyUsersSetupAndLetterhead()
        Run(Sub()
                Assert.Equal("01", computer)
                Assert.Equal("Memo Office", bizName)
                Assert.Equal(3500, New IO.FileInfo(memoPath & "UserName6.fil").Length)
                Assert.Equal(50, Main.salesCombo.Items.Count)
                Assert.Equal("localhost", Trim(pinSetup0.EmailSMTP0))
                Assert.True(IO.File.Exists(NetPath & "lhead-01.fil"))
                Assert.Equal("Memo Office", Trim(HEAD0(1).textdata0))
                Assert.Contains("Memo Office", Main.Text)
            End Sub)
    End Sub
End Class
