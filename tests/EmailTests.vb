''' <summary>Forward Email through the local SMTP server and through the Outlook stand-in.</summary>
Public Class EmailTests
    ''' <summary>Runs body with Debian's aiosmtpd on localhost at port, and returns the mails it received.</summary>
    Private Function Received(ByVal port As String, ByVal body As Action) As String()
        ' The mailbox folder is named by port alone, so two calls with the same port read the same
        ' folder; the cancelled run on 825 must leave it empty for the later count of two to hold.
        Dim box As String = IO.Path.Combine(Folder, "mailbox-" & port)
        ' The Mailbox handler stores each received mail as its own file in the folder's "new"
        ' subfolder, which the last line reads back.
        Dim server As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l localhost:" & port & " -c aiosmtpd.handlers.Mailbox " & box) With {.UseShellExecute = False})
        Try
            ' The server starts without a ready signal, so this polls up to 50 times at 100 ms,
            ' about five seconds, until a TCP connection is accepted; after the last failure the
            ' loop simply ends and body still runs.
            For tries As Integer = 1 To 50
                Try
                    ' Opening and closing the connection at once only proves the port is
                    ' listening; nothing is sent.
                    Using probe As New Net.Sockets.TcpClient("localhost", CInt(port))
                    End Using
                    Exit For
                Catch ex As Net.Sockets.SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Next
            body()
        Finally
            ' Killing the server in Finally frees the port even when body throws, so a later call
            ' can bind it again.
            server.Kill()
        End Try
        Return IO.Directory.GetFiles(IO.Path.Combine(box, "new")).Select(Function(f) IO.File.ReadAllText(f)).ToArray()
    End Function

    Private Sub OneMemoWithEmail()
        ' The memo goes to user 1 from user 2 and carries an email address, so the Email button
        ' has somewhere to send it.
        Send(1, 2, "Email this text", email:="dest@localhost")
        Reload()
    End Sub

    <Fact>
    Public Sub SmtpSendsTheMemoWithLetterheadAndACopyAndCancelSendsNothing()
        Run(Sub()
                OneMemoWithEmail()
                pinSetup0.port0 = "825"
                CompSetup0.copyemail0 = "1"
                ' Cancel is pressed on the Forward Email dialog, so nothing may reach the server.
                Dim cancelled As String() = Received("825", Sub() Answering({"Cancel"}, Sub() Main.emailbut.PerformClick()))
                Assert.Empty(cancelled)
                ' With copyemail0 set to "1", one Send gives two mails: the memo itself and a copy
                ' whose text holds "(COPY)".
                Dim mails As String() = Received("825", Sub() Answering({"Send"}, Sub() Main.emailbut.PerformClick()))
                Assert.Equal(2, mails.Length)
                Dim sent As String = mails.Single(Function(m) Not m.Contains("(COPY)"))
                Assert.Contains("dest@localhost", sent)
                Assert.Contains("Mail From  at Memo Office", sent)
                Assert.Contains("text/html", sent)
                ' The body parts may be base64 or quoted-printable, so text checks go through
                ' Decoded; "Memo Office</div>" is a letterhead line as letterheadhtml wraps it.
                Assert.Contains("Email this text", Decoded(sent))
                Assert.Contains("Memo Office</div>", Decoded(sent))
                Dim copy As String = mails.Single(Function(m) m.Contains("(COPY)"))
                Assert.Contains("To: office@localhost", copy)
            End Sub)
    End Sub

    <Fact>
    Public Sub UnreachableServerShowsTheErrorAndTheDialogComesBackWithTheText()
        Run(Sub()
                OneMemoWithEmail()
                pinSetup0.port0 = "826"
                ' "typed again" goes into the dialog's largest text box, the message; OK dismisses
                ' the error box and Cancel closes the dialog when it comes back.
                Answering({"Send|typed again", "OK", "Cancel"}, Sub() Main.emailbut.PerformClick())
                Assert.Equal("typed again", Mail.MessageTxt.Text)
                ' Html " " trims to empty, so a plain body is built; files 0 becomes "0", which
                ' names no file, and nothing listens on 826, so the call returns True.
                Assert.True(Mail.SendSMTPEmail("localhost", "x", " ", "a@localhost", "b@localhost", "", "s", 0))
                Assert.Contains("SMTP settings (host localhost, port 826)", Rub)
            End Sub)
    End Sub

    <Fact>
    Public Sub OutlookReceivesTheLetterheadAndTheMemoText()
        Run(Sub()
                OneMemoWithEmail()
                pinSetup0.useOutlook0 = "1"
                Main.emailbut.PerformClick()
                Dim mail As String = IO.File.ReadAllText(IO.Directory.GetFiles(IO.Path.Combine(Folder, "outlook-outbox")).Single())
                Assert.Contains("To: dest@localhost", mail)
                Assert.Contains("Subject: Mail From  at Memo Office", mail)
                Assert.Contains("Memo Office</div>", mail)
                Assert.Contains("Email this text", mail)
            End Sub)
    End Sub

    ''' <summary>The mail's text with its base64 and quoted-printable parts decoded.</summary>
    Private Function Decoded(ByVal mail As String) As String
        ' Soft line breaks "=" plus CRLF are dropped and "=3D" turns back into "=", so
        ' quoted-printable HTML such as style="..." reads as written.
        Dim parts As New Text.StringBuilder(mail.Replace("=" & vbCrLf, "").Replace("=3D", "="))
        ' Multiline mode finds a run of base64-looking lines, the first at least 16 characters
        ' long; \r? accepts CRLF line ends.
        For Each block As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(mail, "(?m)^[A-Za-z0-9+/=]{16,}\r?$(\n^[A-Za-z0-9+/=]+\r?$)*")
            Try
                ' Line breaks are removed before decoding; a run that is not valid base64 throws
                ' FormatException and is skipped, and decoded text is appended after the mail's
                ' own text.
                parts.Append(Text.Encoding.UTF8.GetString(Convert.FromBase64String(block.Value.Replace(vbCr, "").Replace(vbLf, ""))))
            Catch ex As FormatException
            End Try
        Next
        Return parts.ToString()
    End Function
End Class
