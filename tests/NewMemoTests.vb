''' <summary>New Memo and Forward, through memoForm and memoNewForm as the program joins them.</summary>
Public Class NewMemoTests
    <Fact>
    Public Sub NewMemoIsSavedForTheRecipientWhoSeesItUnread()
        Run(Sub()
                Main.newBut.PerformClick()
                Assert.True(NewMemo.Visible)
                ' New hides the main screen while the new-memo screen is up.
                Assert.False(Main.Visible)
                ' The To list is closed before the test sets any combo index.
                NewMemo.toCombo.DroppedDown = False
                ' From defaults to index 0, user 1, which Send saves as "01".
                Assert.Equal(0, NewMemo.FromCombo.SelectedIndex)
                NewMemo.toCombo.SelectedIndex = 1
                NewMemo.typeCombo.SelectedIndex = 4
                NewMemo.urgentCombo.SelectedIndex = 2
                NewMemo.accountBox.Text = "AC77"
                NewMemo.memoBox.Text = "Call the bank"
                NewMemo.SendBut.PerformClick()
                Assert.True(Main.Visible)
                Assert.False(NewMemo.Visible)
                Dim saved As MemoRec = Record("memo-2.fil", 1)
                ' SendBut set memotag0 to "0", yet the record reads back with "1" and Recnum "1";
                ' type and urgency are the combo indexes, and the email trims to empty.
                Assert.Equal({"1", "1", "0", "01", "4", "2", "AC77", "Call the bank", ""},
                             {saved.memotag0, Trim(saved.Recnum0), Trim(saved.read0), saved.From0, saved.memotype0, saved.urgent0,
                              Trim(saved.Account0), Trim(saved.description0), Trim(saved.email0)})
                Main.salesCombo.SelectedIndex = 1
                ' Switching to user 2 shows the memo unread, in red.
                Raise(Main.salesCombo, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                Assert.Equal(1, memoendi)
                Assert.Equal("No", Main.memolist.Items(0).SubItems(1).Text)
                Assert.Equal(Color.Red, Main.memolist.Items(0).ForeColor)
            End Sub)
    End Sub

    <Fact>
    Public Sub SendWithNoRecipientSavesNothingAndCancelGoesBack()
        Run(Sub()
                Main.newBut.PerformClick()
                NewMemo.toCombo.DroppedDown = False
                NewMemo.memoBox.Text = "Nobody"
                ' With no recipient, the warning box is answered OK; the form stays up and no memo
                ' file is written, and Cancel writes none either.
                Answering({"OK"}, Sub() NewMemo.SendBut.PerformClick())
                Assert.True(NewMemo.Visible)
                Assert.Empty(IO.Directory.GetFiles(Folder, "memo-*.fil"))
                NewMemo.CancelBut.PerformClick()
                Assert.True(Main.Visible)
                Assert.Empty(IO.Directory.GetFiles(Folder, "memo-*.fil"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ForwardFillsTheScreenSendsACopyAndMarksTheOriginal()
        Run(Sub()
                Send(1, 2, "Forward me", urgent:="3")
                Reload()
                Main.ForwardBut.PerformClick()
                NewMemo.toCombo.DroppedDown = False
                Assert.Equal("Forward me", NewMemo.memoBox.Text)
                ' Forward seeds the boxes from the memo: urgency 3 and type 1 become combo indexes
                ' 3 and 1.
                Assert.Equal(3, NewMemo.urgentCombo.SelectedIndex)
                Assert.Equal(1, NewMemo.typeCombo.SelectedIndex)
                NewMemo.toCombo.SelectedIndex = 2
                NewMemo.SendBut.PerformClick()
                Dim copy As MemoRec = Record("memo-3.fil", 1)
                ' The copy in user 3's file keeps the text and urgency and is from user 1; the
                ' original is set to type 6 and urgency 8, shown as Forwarded.
                Assert.Equal({"Forward me", "3", "01"}, {Trim(copy.description0), copy.urgent0, copy.From0})
                Dim original As MemoRec = Record("memo-1.fil", 1)
                Assert.Equal({"6", "8"}, {original.memotype0, original.urgent0})
                Assert.Equal("Forwarded", Main.memolist.Items(0).SubItems(5).Text)
            End Sub)
    End Sub
End Class
