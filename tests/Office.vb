<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program as it starts for a user: a copy of the shipped settings folder as the current
''' folder and the main screen shown, all on one thread that owns every window.
''' </summary>
Module Office
    Private ReadOnly work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private uiThread As Threading.Thread
    Public Folder As String

    Public ReadOnly Property Main As memoForm
        Get
            Return Global.MemoMail.My.MyProject.Forms.memoForm
        End Get
    End Property

    Public ReadOnly Property NewMemo As memoNewForm
        Get
            Return Global.MemoMail.My.MyProject.Forms.memoNewForm
        End Get
    End Property

    Public ReadOnly Property Mail As emailForm
        Get
            Return Global.MemoMail.My.MyProject.Forms.emailForm
        End Get
    End Property

    ''' <summary>Runs the test body on the window thread, with the main screen started and no memos.</summary>
    Public Sub Run(ByVal body As Action)
        If uiThread Is Nothing Then
            uiThread = New Threading.Thread(Sub()
                                                For Each job As Action In work.GetConsumingEnumerable()
                                                    job()
                                                Next
                                            End Sub)
            uiThread.IsBackground = True
            uiThread.SetApartmentState(Threading.ApartmentState.STA)
            uiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim done As New Threading.ManualResetEventSlim
        work.Add(Sub()
                     Try
                         Fresh()
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(120000) Then Throw New TimeoutException("the window thread did not finish")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub Fresh()
        If Folder Is Nothing Then
            Dim data As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until IO.File.Exists(IO.Path.Combine(data, "data", "Util.fil"))
                data = IO.Path.GetDirectoryName(data.TrimEnd("/"c))
            Loop
            Folder = IO.Path.Combine(IO.Path.GetTempPath(), "memomail-" & Guid.NewGuid().ToString("N"))
            FileIO.FileSystem.CopyDirectory(IO.Path.Combine(data, "data"), Folder)
            ChDir(Folder)
            Main.Show()
            Application.DoEvents()
        End If
        For Each memoFile As String In IO.Directory.GetFiles(Folder, "memo-*.fil")
            IO.File.Delete(memoFile)
        Next
        loadone("pinSetup" & computer & ".fil", 0, 1, 26, pinsetupln)
        loadone("MuSetup" & computer & ".fil", 0, 1, 7, compsetupln)
        find = ""
        Tagread = 1
        sort = 1
        RecNum = 0
        usernum = 1
        Main.salesCombo.SelectedIndex = 0
        Reload()
    End Sub

    ''' <summary>Hides and shows the main screen, which reloads the user's memo list.</summary>
    Public Sub Reload()
        Main.Hide()
        Main.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Saves a memo from user from into user toUser's memo file, as the new-memo screen does.</summary>
    Public Sub Send(ByVal toUser As Integer, ByVal from As Integer, ByVal text As String, Optional ByVal urgent As String = "1", Optional ByVal day As String = "15", Optional ByVal email As String = "")
        memorec0 = New MemoRec With {.memotag0 = "0", .read0 = "0", .day0 = day, .Month0 = "12", .year0 = "2026", .time0 = "09:30",
                                     .From0 = Format(from, "00"), .memotype0 = "1", .urgent0 = urgent, .Account0 = "AC1",
                                     .description0 = text, .email0 = email & " ", .spare0 = " "}
        FindEmptyMemoRecAndSave("memo-" & toUser & ".fil", 0, 0, memoLn)
    End Sub

    ''' <summary>Reads record rcnum of a memo file as the program does.</summary>
    Public Function Record(ByVal fileName As String, ByVal rcnum As Integer) As MemoRec
        loadNoPath(memoPath & fileName, 0, rcnum, 9, memoLn)
        Return memorec0
    End Function

    ''' <summary>Raises a control's event the way a user's key, click or focus would.</summary>
    Public Sub Raise(ByVal target As Object, ByVal handler As String, ByVal args As EventArgs)
        target.GetType().GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public,
                                   Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
        Application.DoEvents()
    End Sub

    ''' <summary>Lets the detail panel's timer fill the panel for the focused memo.</summary>
    Public Sub Settle()
        Dim until As Date = Now.AddMilliseconds(600)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Runs action while answering the modal windows it opens, in turn: each answer is the start
    ''' of the caption of the button to press, optionally followed by "|" and text to type into
    ''' the window's first text box.
    ''' </summary>
    Public Sub Answering(ByVal answers As String(), ByVal action As Action)
        Dim waiting As New Queue(Of String)(answers)
        Dim pressed As Form = Nothing
        Dim clock As New Timer With {.Interval = 150}
        AddHandler clock.Tick, Sub()
                                   If pressed IsNot Nothing AndAlso Not pressed.Visible Then pressed = Nothing
                                   If waiting.Count = 0 Then Exit Sub
                                   For Each shown As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If shown.Modal AndAlso shown.Visible AndAlso shown IsNot pressed Then
                                           Dim answer As String() = waiting.Dequeue().Split("|"c)
                                           If answer.Length > 1 Then All(shown).OfType(Of TextBox).OrderByDescending(Function(b) b.Width * b.Height).First().Text = answer(1)
                                           pressed = shown
                                           All(shown).OfType(Of Button).First(Function(b) b.Text.Replace("&", "").Trim().StartsWith(answer(0), StringComparison.OrdinalIgnoreCase)).PerformClick()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        clock.Start()
        Try
            action()
            Settle()
        Finally
            clock.Stop()
        End Try
        Assert.Empty(waiting)
    End Sub

    Private Function All(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(All(c)))
    End Function
End Module
