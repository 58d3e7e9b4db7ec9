''' <summary>The main screen's jobs, each driven through memoForm as a user drives it.</summary>
Public Class MainScreenTests
    <Fact>
    Public Sub BrowseColoursRowsAndShowsTheFocusedMemo()
        Run(Sub()
                ' Names for users 2 and 3 let the From column show names instead of numbers.
                User0(2).username0 = "Bob"
                User0(3).username0 = "Carol"
                Send(1, 2, "Urgent thing", urgent:="2", day:="14")
                Send(1, 3, "Read thing", day:="13")
                ' Record loads memo-1.fil record 2, Carol's memo, into memorec0; it is marked read
                ' and written back to the same record.
                memorec0 = Record("memo-1.fil", 2)
                memorec0.read0 = "1"
                savenopath(memoPath & "memo-1.fil", 0, 2, 9, memoLn)
                Reload()
                ' Both memos were sent to user 1, so the list holds two rows.
                Assert.Equal(2, Main.memolist.VirtualListSize)
                ' Under sort 1 read memos come first, so the last row is the newest unread one.
                Dim read As ListViewItem = Main.memolist.Items(0), unread As ListViewItem = Main.memolist.Items(1)
                ' Sub-item 0 is skipped; the rest are read flag, sender, date, time, type, urgency
                ' and text, with type code 1 shown as Mail and urgency 2 as Urgent.
                Assert.Equal({"No", "Bob", "14-12-2026", "09:30", "Mail", "Urgent", "Urgent thing"}, unread.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(c) Trim(c.Text)))
                Assert.Equal(Color.Red, unread.ForeColor)
                Assert.Equal("Yes", read.SubItems(1).Text)
                ' Read rows are drawn grey, unread ones in red, and the two rows get different
                ' backgrounds.
                Assert.Equal(RGB(96, 96, 96), read.ForeColor)
                Assert.NotEqual(unread.BackColor, read.BackColor)
                ' The detail panel is filled by a timer, so Settle pumps messages before the
                ' panel's labels are checked.
                Settle()
                Assert.Equal("Urgent thing", Main.memoTextBox.Text)
                Assert.Equal("Bob", Main.FromL.Text)
                Assert.Equal("AC1", Main.AccountL.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SwitchUserByEnterOrByTypedNumber()
        Run(Sub()
                Send(2, 1, "For two")
                Send(3, 1, "For three")
                Main.salesCombo.SelectedIndex = 1
                ' Enter on combo index 1 switches to user 2 and loads that user's memos; memoaray0
                ' is 1-based, so entry 1 is the first memo.
                Raise(Main.salesCombo, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                Assert.Equal(2, usernum)
                Assert.Equal("For two", Trim(memoaray0(1).description0))
                ' keysfind is cleared so the typed digits start a new number: "0" then "3" picks
                ' user 3, shown at combo index 2.
                keysfind = ""
                Raise(Main.salesCombo, "OnKeyDown", New KeyEventArgs(Keys.D0))
                Raise(Main.salesCombo, "OnKeyDown", New KeyEventArgs(Keys.D3))
                Assert.Equal(3, usernum)
                Assert.Equal(2, Main.salesCombo.SelectedIndex)
                Assert.Equal("For three", Trim(memoaray0(1).description0))
            End Sub)
    End Sub

    <Fact>
    Public Sub ChangeSavesNameAndEmailAndCancelKeepsThem()
        Run(Sub()
                Main.salesCombo.SelectedIndex = 3
                ' Index 3 is user 4; the typed name and email come back with a capital first
                ' letter, and the combo item gains the "04 - " prefix.
                Answering({"OK|dora smith", "OK|dora@localhost"}, Sub() Main.UserChangeBut.PerformClick())
                Assert.Equal("04 - Dora Smith", Trim(Main.salesCombo.Items(3)))
                ' Record 4 is read back from UserName6.fil to prove the change reached the disk,
                ' not just the screen.
                loadNoPath(memoPath & "UserName6.fil", 0, 4, 4, Userln)
                Assert.Equal("Dora Smith", Trim(User0(4).username0))
                Assert.Equal("Dora@localhost", Trim(User0(4).userEmail0))
                ' Cancel on the first prompt must leave the saved name as it was.
                Answering({"Cancel"}, Sub() Main.UserChangeBut.PerformClick())
                loadNoPath(memoPath & "UserName6.fil", 0, 4, 4, Userln)
                Assert.Equal("Dora Smith", Trim(User0(4).username0))
            End Sub)
    End Sub

    <Fact>
    Public Sub SetAsDefaultAndThePanelHeightComeBackAtTheNextStart()
        Run(Sub()
                Main.salesCombo.SelectedIndex = 2
                Main.setdefaultBut.PerformClick()
                Main.textPanel.Height = 150
                ' The splitter event is raised by hand to stand for the user's drag after the
                ' height is set.
                Raise(Main.Splitter1, "OnSplitterMoved", New SplitterEventArgs(0, 0, 0, 0))
                ' A second memoForm reads the saved default user and panel height when it is
                ' shown.
                Using nextStart As New memoForm
                    nextStart.Show()
                    Application.DoEvents()
                    Assert.Equal(2, nextStart.salesCombo.SelectedIndex)
                    Assert.Equal(150, nextStart.textPanel.Height)
                    nextStart.Close()
                End Using
                ' Folder is copied only once and shared by every test, so the default goes back to
                ' index 0 for the tests that follow.
                Main.salesCombo.SelectedIndex = 0
                Main.setdefaultBut.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub MaximiseAndMinimiseButtons()
        Run(Sub()
                Main.tmaxbut.PerformClick()
                Assert.True(Main.Height > 600)
                ' The button toggles: a second click brings the height back to 600.
                Main.tmaxbut.PerformClick()
                Assert.Equal(600, Main.Height)
                Main.Tminbut.PerformClick()
                Assert.Equal(FormWindowState.Minimized, Main.WindowState)
                ' Main is shared by all tests, so the window is restored before the next one runs.
                Main.WindowState = FormWindowState.Normal
            End Sub)
    End Sub

    <Fact>
    Public Sub SortByColumnMovesTheMarkerAndLastUnreadSortsByRead()
        Run(Sub()
                Send(1, 3, "from three", day:="10")
                Send(1, 2, "from two", day:="11")
                Reload()
                ' Clicking column 2 sorts by sender: the "*" marker moves onto From and leaves
                ' Read, and the first memo is then user 2's.
                Raise(Main.memolist, "OnColumnClick", New ColumnClickEventArgs(2))
                Assert.Equal("*From", Main.memolist.Columns(2).Text)
                Assert.Equal("Read", Main.memolist.Columns(1).Text)
                Assert.Equal("02", memoaray0(1).From0)
                ' Last Unread sorts by the read flag again; both memos are unread, and the newer
                ' one, day 11, ends up second.
                Main.lastBut.PerformClick()
                Assert.Equal("*Read", Main.memolist.Columns(1).Text)
                Assert.Equal("From", Main.memolist.Columns(2).Text)
                Assert.Equal("from two", Trim(memoaray0(2).description0))
            End Sub)
    End Sub

    <Fact>
    Public Sub MarkReadByButtonAndRightClickIsSaved()
        Run(Sub()
                Send(1, 2, "one")
                Reload()
                ' Mark Read writes read0 "1" into record 1 and the row shows Yes; a right click on
                ' the row turns it back to "0".
                Main.readBut.PerformClick()
                Assert.Equal("1", Trim(Record("memo-1.fil", 1).read0))
                Assert.Equal("Yes", Main.memolist.Items(0).SubItems(1).Text)
                Raise(Main.memolist, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                Assert.Equal("0", Trim(Record("memo-1.fil", 1).read0))
            End Sub)
    End Sub

    <Fact>
    Public Sub DeleteSeveralAfterConfirmingAndTheSlotIsReused()
        Run(Sub()
                Send(1, 2, "a")
                Send(1, 2, "b")
                Send(1, 2, "c")
                Reload()
                Main.memolist.SelectedIndices.Clear()
                ' Rows 0 and 1 are selected with row 1 focused, and OK confirms the delete,
                ' leaving one memo.
                Main.memolist.Items(0).Selected = True
                Main.memolist.Items(1).Selected = True
                Main.memolist.Items(1).Focused = True
                Answering({"OK"}, Sub() Main.delBut.PerformClick())
                Assert.Equal(1, memoendi)
                Send(1, 2, "d")
                ' The new memo fills a freed record: the file stays three records long and its
                ' Recnum is below 3.
                Assert.Equal(3 * memoLn, New IO.FileInfo(memoPath & "memo-1.fil").Length)
                Assert.True(Val(memorec0.Recnum0) < 3)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReceiveReloadsAFlaggedFileAndClearsTheFlag()
        Run(Sub()
                Send(1, 2, "arrived")
                ' Send writes the file without touching the list, so memoendi stays 0 until
                ' Receive reloads it and clears memotag0 to "0".
                Assert.Equal(0, memoendi)
                Main.ReceiveBut.PerformClick()
                Assert.Equal(1, memoendi)
                Assert.Equal("0", Record("memo-1.fil", 1).memotag0)
            End Sub)
    End Sub

    <Fact>
    Public Sub EditedTextIsSavedWhenTheBoxIsLeft()
        Run(Sub()
                Send(1, 2, "old text")
                Reload()
                Settle()
                ' Enter is raised before the edit and Leave after it; Leave is where record 1 gets
                ' the new text.
                Raise(Main.memoTextBox, "OnEnter", EventArgs.Empty)
                Main.memoTextBox.Text = "new text"
                Raise(Main.memoTextBox, "OnLeave", EventArgs.Empty)
                Assert.Equal("new text", Trim(Record("memo-1.fil", 1).description0))
            End Sub)
    End Sub

    <Fact>
    Public Sub FindFiltersTheListAndDoneClearsTheFilter()
        Run(Sub()
                Send(1, 2, "apples")
                Send(1, 3, "pears")
                ' The Find prompt is answered with "pears"; the filter leaves one memo and colours
                ' Done, and Done clears find and brings back both.
                Answering({"OK|pears"}, Sub() Main.findBut.PerformClick())
                Assert.Equal("pears", find)
                Assert.Equal(1, memoendi)
                Assert.Equal(Color.OrangeRed, Main.Donebut.BackColor)
                Main.Donebut.PerformClick()
                Assert.Equal("", find)
                Assert.Equal(2, memoendi)
            End Sub)
    End Sub

    <Fact>
    Public Sub ScrollButtonsShowTopAndBottomWhenTallAndAHoldEndsOnRelease()
        Run(Sub()
                Send(1, 2, "memo")
                Reload()
                ' One memo does not make the list tall enough for the top and bottom buttons until
                ' the form is maximised.
                Assert.False(Main.PTopBut.Visible)
                Main.tmaxbut.PerformClick()
                Assert.True(Main.PTopBut.Visible And Main.PBotBut.Visible)
                ' The timer raises MouseUp 700 ms after the press; the asserts then find the hold
                ' over, keyrept back at 0 and Timer1 running.
                Dim release As New Timer With {.Interval = 700}
                AddHandler release.Tick, Sub()
                                             release.Stop()
                                             Raise(Main.DnBut, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                         End Sub
                release.Start()
                Raise(Main.DnBut, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                Assert.Equal(0, keyrept)
                Assert.True(Main.Timer1.Enabled)
                ' A release within the first 500 ms still turns the list's timer back on.
                release.Interval = 100
                release.Start()
                Raise(Main.DnBut, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                Assert.True(Main.Timer1.Enabled)
                ' Un-maximising hides the buttons again and gives the next test the normal height.
                Main.tmaxbut.PerformClick()
                Assert.False(Main.PTopBut.Visible)
            End Sub)
    End Sub
End Class
