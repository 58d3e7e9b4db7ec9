''' <summary>
''' The Forward Email dialog. memoForm.EmailCust sets From, To, Subject and Message, shows it, and
''' on OK sends through SendSMTPEmail; with useOutlook set it sends through SendOutlookEmail instead.
''' </summary>
Public Class emailForm
    Public Host, From, [To], Subject, Message, HTMLMessage As String
    ' Nothing in this program attaches files; EmailCust clears this with Nothing and passes it
    ' through Str(), so it holds a number rather than a file list.
    Public Attachments As Integer
    Public attachLHeadFile As Boolean

    Private Sub emailForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        FromTxt.Text = From
        ToTxt.Text = [To]
        SubjectTxt.Text = Subject
        MessageTxt.Text = Message
        copyCk.Checked = (CompSetup0.copyemail0 = "1")
    End Sub

    Private Sub SendBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendBut.Click
        From = FromTxt.Text
        [To] = ToTxt.Text
        Subject = SubjectTxt.Text
        Message = MessageTxt.Text
        If lheadCk.Checked Then HTMLMessage = letterheadhtml()
    End Sub

    ''' <summary>
    ''' Returns True when the mail could not be sent, and leaves in Rub what to check.
    ''' </summary>
    Public Function SendSMTPEmail(ByVal mailHost As String, ByVal text As String, ByVal html As String, ByVal sender As String, _
                                  ByVal sendTo As String, ByVal cc As String, ByVal mailSubject As String, ByVal files As String) As Boolean
        Dim port As Integer = Val(pinSetup0.port0)
        If port = 0 Then port = 25
        Try
            Dim mail As New System.Net.Mail.MailMessage(Trim(sender), Trim(sendTo))
            mail.Subject = mailSubject
            If Trim(cc) <> "" Then mail.CC.Add(Trim(cc))
            If Trim(html) = "" Then
                mail.Body = text
            Else
                ' The plain text goes first as the alternative to the HTML.
                mail.AlternateViews.Add(System.Net.Mail.AlternateView.CreateAlternateViewFromString(text, Nothing, "text/plain"))
                mail.AlternateViews.Add(System.Net.Mail.AlternateView.CreateAlternateViewFromString(html, Nothing, "text/html"))
            End If
            If CompSetup0.mailReadReceipt0 = "1" Then mail.Headers.Add("Disposition-Notification-To", Trim(sender))
            For Each file As String In Split(files, ";")
                If Trim(file) <> "" AndAlso IO.File.Exists(Trim(file)) Then mail.Attachments.Add(New System.Net.Mail.Attachment(Trim(file)))
            Next
            Dim smtp As New System.Net.Mail.SmtpClient(Trim(mailHost), port)
            smtp.EnableSsl = (UCase(pinSetup0.SSL0) = "Y" Or pinSetup0.SSL0 = "1")
            If Trim(pinSetup0.smtpUser0) <> "" Then smtp.Credentials = New System.Net.NetworkCredential(Trim(pinSetup0.smtpUser0), Trim(pinSetup0.smtpPassword0))
            smtp.Send(mail)
            mail.Dispose()
            Return False
        Catch ex As Exception
            Rub = "SMTP settings (host " & Trim(mailHost) & ", port " & port & ") and the addresses: " & ex.Message
            Return True
        End Try
    End Function

    ''' <summary>
    ''' The letterhead lines as HTML, followed by Message.
    ''' </summary>
    Public Function letterheadhtml() As String
        Dim html As String = ""
        For lineNum As Integer = 1 To 18
            ' Line 17 holds the logo picture's file name rather than text.
            If lineNum <> 17 And Trim(HEAD0(lineNum).textdata0) <> "" Then
                Dim style As String = "font-family:" & Trim(HEAD0(lineNum).fontname0) & ";color:" & Trim(HEAD0(lineNum).colorname0) _
                                      & ";font-size:" & Val(HEAD0(lineNum).sizenum0) & "pt"
                If HEAD0(lineNum).boldtype0 = "1" Then style = style & ";font-weight:bold"
                If HEAD0(lineNum).ittype0 = "1" Then style = style & ";font-style:italic"
                If HEAD0(lineNum).underline0 = "1" Then style = style & ";text-decoration:underline"
                html = html & "<div style=""" & style & """>" & System.Net.WebUtility.HtmlEncode(Trim(HEAD0(lineNum).textdata0)) & "</div>" & vbCrLf
            End If
        Next
        Return html & "<br>" & System.Net.WebUtility.HtmlEncode(Message).Replace(vbCrLf, "<br>").Replace(vbLf, "<br>")
    End Function

    ''' <summary>
    ''' Sends through Outlook's automation object; other holds the subject first.
    ''' </summary>
    Public Sub SendOutlookEmail(ByVal text As String, ByVal html As String, ByVal sendTo As String, ByVal cc As String, ByVal other As String())
        Dim outlook As Object = CreateObject("Outlook.Application")
        Dim mail As Object = outlook.CreateItem(0)
        mail.To = sendTo
        mail.CC = Trim(cc)
        mail.Subject = other(0)
        mail.HTMLBody = text
        mail.ReadReceiptRequested = (CompSetup0.mailReadReceipt0 = "1")
        Dim picture As String = NetPath & "lheadpic" & computer & ".jpg"
        If attachLHeadFile And IO.File.Exists(picture) Then mail.Attachments.Add(picture)
        mail.Send()
    End Sub
End Class
