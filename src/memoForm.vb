Public Class memoForm
    Dim Hgt As Integer
    Dim topp As Integer
    Dim wt As Integer = 873
    Dim Ht As Integer = 600

    Private Sub memoForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        loadNoPath("Util.fil", 0, 1, 2, utln)
        computer = Trim(Utilfile0.ComputerNum0)
        ' A company number of 0 is treated as company 1.
        If Val(Utilfile0.CompanyNum0) = 0 Then Utilfile0.CompanyNum0 = "1"        'temp till network

        ' tagCompany makes the network path and business name load only once per run.
        If tagCompany = 0 Then
            If Val(Utilfile0.CompanyNum0) = 1 Then
                LoadNetPath(Trim(Utilfile0.Bpath10))
                bizName = Trim(Utilfile0.Bname10)
            End If
            If Val(Utilfile0.CompanyNum0) = 2 Then
                LoadNetPath(Trim(Utilfile0.Bpath20))
                bizName = Trim(Utilfile0.Bname20)
            End If
            If Val(Utilfile0.CompanyNum0) = 3 Then
                LoadNetPath(Trim(Utilfile0.Bpath30))
                bizName = Trim(Utilfile0.Bname30)
            End If
            If Val(Utilfile0.CompanyNum0) = 4 Then
                LoadNetPath(Trim(Utilfile0.Bpath40))
                bizName = Trim(Utilfile0.Bname40)
            End If
            If Val(Utilfile0.CompanyNum0) = 5 Then
                LoadNetPath(Trim(Utilfile0.Bpath50))
                bizName = Trim(Utilfile0.Bname50)
            End If
            If Val(Utilfile0.CompanyNum0) = 6 Then
                LoadNetPath(Trim(Utilfile0.Bpath60))
                bizName = Trim(Utilfile0.Bname60)
            End If
            If Val(Utilfile0.CompanyNum0) = 7 Then
                LoadNetPath(Trim(Utilfile0.Bpath70))
                bizName = Trim(Utilfile0.Bname70)
            End If
            If Val(Utilfile0.CompanyNum0) = 8 Then
                LoadNetPath(Trim(Utilfile0.Bpath80))
                bizName = Trim(Utilfile0.Bname80)
            End If
            If Val(Utilfile0.CompanyNum0) = 9 Then
                LoadNetPath(Trim(Utilfile0.Bpath90))
                bizName = Trim(Utilfile0.Bname90)
            End If
            If Val(Utilfile0.CompanyNum0) = 10 Then
                LoadNetPath(Trim(Utilfile0.Bpath100))
                bizName = Trim(Utilfile0.Bname100)
            End If
            tagCompany = 1
        End If

        ' Memo files may sit under a different company's path. When no memo company is set, it
        ' falls back to the main company.
        If Val(Utilfile0.memoCompanyNum0) = 0 Then Utilfile0.memoCompanyNum0 = Utilfile0.CompanyNum0
        If Val(Utilfile0.memoCompanyNum0) = 1 Then memoPath = Trim(Utilfile0.Bpath10)
        If Val(Utilfile0.memoCompanyNum0) = 2 Then memoPath = Trim(Utilfile0.Bpath20)
        If Val(Utilfile0.memoCompanyNum0) = 3 Then memoPath = Trim(Utilfile0.Bpath30)
        If Val(Utilfile0.memoCompanyNum0) = 4 Then memoPath = Trim(Utilfile0.Bpath40)
        If Val(Utilfile0.memoCompanyNum0) = 5 Then memoPath = Trim(Utilfile0.Bpath50)
        If Val(Utilfile0.memoCompanyNum0) = 6 Then memoPath = Trim(Utilfile0.Bpath60)
        If Val(Utilfile0.memoCompanyNum0) = 7 Then memoPath = Trim(Utilfile0.Bpath70)
        If Val(Utilfile0.memoCompanyNum0) = 8 Then memoPath = Trim(Utilfile0.Bpath80)
        If Val(Utilfile0.memoCompanyNum0) = 9 Then memoPath = Trim(Utilfile0.Bpath90)
        If Val(Utilfile0.memoCompanyNum0) = 10 Then memoPath = Trim(Utilfile0.Bpath100)

        Me.Text = CurDir() & "\" + " Memo Mail - " & bizName

        Hgt = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Height
        ' This centres the 600-pixel form in the working area. Below 780 pixels of working height,
        ' the form is pinned to a top of 5 instead.
        topp = (Hgt - Ht) / 2
        If Hgt < 780 Then
            topp = 5       ' 600 pixel high form
        End If
        ' Either setting makes the form open at nearly the full working height.
        If pinSetup0.Maxheight0 = "1" Or pinSetup0.MaxList0 = "1" Then
            Me.Top = 5
            Me.Height = Hgt - 20
            Me.Width = wt
        Else
            Me.Top = topp
            Me.Height = Ht
            Me.Width = wt
        End If
        sort = 1
        LOADuser(memoPath + "UserName6.fil", 0, 4, Userln)
        ' All three combos are filled in the same order from User0(1) to User0(50). Combo index i
        ' is therefore always user number i + 1, and every SelectedIndex/usernum conversion
        ' depends on this.
        For i = 1 To 50
            salesCombo.Items.Add(User0(i).userNum0 & " - " & User0(i).username0) ' Add Initial Items to the combo box.
            memoNewForm.FromCombo.Items.Add(User0(i).userNum0 & " - " & User0(i).username0) ' Add Initial Items to the combo box.
            memoNewForm.toCombo.Items.Add(User0(i).userNum0 & " - " & User0(i).username0)
        Next
        loadone("pinSetup" & computer & ".fil", 0, 1, 26, pinsetupln)
        ' With no default user saved, user "01" is used. That user sits at combo index 0.
        If Val(pinSetup0.user0) < 1 Then pinSetup0.user0 = "01"
        salesCombo.SelectedIndex = Val(pinSetup0.user0) - 1
        usernum = Val(pinSetup0.user0)
        'memo text box hieght    memofile number   compsetup file    memotexthieght0 data
        loadone("MuSetup" & computer & ".fil", 0, 1, 7, compsetupln)
        ' A saved panel height of 20 or less is ignored and the designer height of 200 is kept.
        If Val(CompSetup0.memotexthieght0) > 20 Then textPanel.Height = Val(CompSetup0.memotexthieght0)
        LOADHEAD()             ' Load letter head data from the Letter head file.
        ' At least 250 pixels of form height stay clear of the text panel for the list and the
        ' button bars.
        If textPanel.Height > Me.Height - 250 Then textPanel.Height = Me.Height - 250
        memoNewForm.Activate()
        Me.Activate()
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' The memo file is reloaded every time the form becomes visible, for example after the
    ''' new-memo form hides it. Other handlers call this routine with Nothing to force the same
    ''' reload.
    ''' </summary>
    Private Sub memoForm_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        LOADmemoFile("memo-" & usernum.ToString & ".fil", memoendi, memoLn)
        loaddate()
        resetlistall()
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' memoaray0 is 1-based, so list row n is array entry n + 1. The virtual list holds no items of
    ''' its own, and every row is rebuilt here from the array.
    ''' </summary>
    Private Sub memolist_RetrieveVirtualItem(ByVal sender As Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) Handles memolist.RetrieveVirtualItem
        ' Populate ListViewer from memoarray
        e.Item = New ListViewItem(memoaray0(e.ItemIndex + 1).Recnum0)
        e.Item.ForeColor = RGB(0, 64, 0)
        ' Urgency colours 2, 3 and 4 apply only while the memo is unread. Read memos are grey. An
        ' unread forwarded memo (urgency "8") is orange. The order of these lines decides which
        ' colour wins.
        If Mid(memoaray0(e.ItemIndex + 1).urgent0, 1, 1) = "2" And Val(memoaray0(e.ItemIndex + 1).read0) = 0 Then e.Item.ForeColor = Color.Red
        If Mid(memoaray0(e.ItemIndex + 1).urgent0, 1, 1) = "3" And Val(memoaray0(e.ItemIndex + 1).read0) = 0 Then e.Item.ForeColor = Color.DarkViolet
        If Mid(memoaray0(e.ItemIndex + 1).urgent0, 1, 1) = "4" And Val(memoaray0(e.ItemIndex + 1).read0) = 0 Then e.Item.ForeColor = Color.DarkBlue
        If Val(memoaray0(e.ItemIndex + 1).read0) = 1 Then e.Item.ForeColor = RGB(96, 96, 96)
        If Mid(memoaray0(e.ItemIndex + 1).urgent0, 1, 1) = "8" And Val(memoaray0(e.ItemIndex + 1).read0) = 0 Then e.Item.ForeColor = Color.DarkOrange
        ' Rows alternate between two green tints, based on their 1-based position.
        If (e.ItemIndex + 1) Mod 2 = 0 Then
            e.Item.BackColor = Color.FromArgb(235, 250, 225)
        Else
            e.Item.BackColor = Color.FromArgb(243, 255, 233)
        End If
        If Val(memoaray0(e.ItemIndex + 1).read0) = 1 Then
            e.Item.SubItems.Add("Yes")
        Else
            e.Item.SubItems.Add("No")
        End If
        ' From0 holds the sender's user number, which indexes User0 directly.
        e.Item.SubItems.Add(User0(Val(memoaray0(e.ItemIndex + 1).From0)).username0)     ' enter from user no. to get from person.
        e.Item.SubItems.Add(Trim(memoaray0(e.ItemIndex + 1).day0) & "-" & Trim(memoaray0(e.ItemIndex + 1).Month0) & "-" & Trim(memoaray0(e.ItemIndex + 1).year0))
        e.Item.SubItems.Add(Trim(memoaray0(e.ItemIndex + 1).time0))

        e.Item.SubItems.Add(typef(memoaray0(e.ItemIndex + 1).memotype0))
        e.Item.SubItems.Add(urgentF(memoaray0(e.ItemIndex + 1).urgent0))
        ' Line feeds and tabs become spaces so a multi-line description fits on one list row.
        Rub = Trim(memoaray0(e.ItemIndex + 1).description0).Replace(Chr(10), " ")  'Strips out line feed 
        Rub = Trim(Rub.Replace(Chr(9), " "))
        e.Item.SubItems.Add(Rub)
    End Sub
    Public Sub resetlistall()
        On Error Resume Next
        memolist.BeginUpdate()
        memolist.VirtualListSize = memoendi  'reset listview
        ' The sort runs only over array entries 1 to memoendi, by the column number held in sort.
        ' A list of one entry is left as it is.
        If memoendi > 1 Then ArraySort(memoaray0, sort, 1, memoendi)
        ' This finds the memo whose record number matches RecNum, so the same memo stays selected
        ' after a sort or reload. If nothing matches, the last entry is selected.
        For i = 1 To memoendi
            If i = memoendi Then
                listArayNum = i
                listindex = listArayNum - 1
            End If
            If RecNum = Val(memoaray0(i).Recnum0) Then
                listArayNum = i
                listindex = listArayNum - 1
                Exit For
            End If
        Next i
        ' This keeps listindex within 0 to memoendi - 1. For an empty list it ends at 0, and On
        ' Error Resume Next lets the item calls below continue.
        If Not listindex < memoendi Then listindex = memoendi - 1
        If listindex < 0 Then listindex = 0
        ' With MultiSelect off, selecting the target item leaves it as the only selection.
        ' MultiSelect is switched back on afterwards so Ctrl-click can pick several memos to
        ' delete.
        memolist.MultiSelect = False
        memolist.Items(listindex).Focused = True    ' = True To go to item set in listindex
        memolist.Items(listindex).Selected = True     ' = True To go to item set in listindex
        memolist.EnsureVisible(listindex)   ' = True To go to item set in listindex
        memolist.Focus()        '  Gives Focus To the Listview
        memolist.MultiSelect = True
        memolist.EndUpdate()
    End Sub
    Private Sub memolist_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles memolist.ColumnClick
        If memolist.Items.Count < 1 Then Beep() : Exit Sub
        ' The current sort column always carries a leading "*" in its header, and this strips it.
        ' For example, "*Read" becomes "Read". The designer header "*Read" matches the starting
        ' sort = 1.
        memolist.Columns(sort).Text = Mid(memolist.Columns(sort).Text, 2, Len(memolist.Columns(sort).Text) - 1)
        sort = e.Column     ' Memo sort Field
        ' Add the sort direction indicator to the new column.
        memolist.Columns(sort).Text = "*" + memolist.Columns(sort).Text
        ' The focused memo's record number is kept so resetlistall can select it again after
        ' re-sorting.
        listindex = memolist.FocusedItem.Index    '  Get the Listview index.
        listArayNum = listindex + 1      ' Get the Ararry Number
        RecNum = Val(memoaray0(listArayNum).Recnum0)  ' This is the record number of startup or last contact clicked.
        resetlistall()
        memolist.Focus()
    End Sub

    Private Sub UserChangeBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserChangeBut.Click
        ' H is 0-based, while User0 is 1-based.
        H = salesCombo.SelectedIndex     ' H is the ID number to be changed
        If H = -1 Then Beep() : MsgBox("Select a place in the list to change First.") : Exit Sub
        Rub = BCaseF(InputBox(" Type in Sales Person's Name in < 14 characters ", _
                              "Change Sales person", User0(H + 1).username0))
        If Trim(Rub) <> "" Then
            User0(H + 1).username0 = Rub
            Rub = BCaseF(InputBox(" Type in Sales Person's Email Address in < 50 characters ", _
                                  "Change Sales person Email", User0(H + 1).userEmail0))
            If Trim(Rub) <> "" Then User0(H + 1).userEmail0 = Rub
            salesCombo.Items(H) = User0(H + 1).userNum0 & " - " & User0(H + 1).username0
            memoNewForm.FromCombo.Items(H) = User0(H + 1).userNum0 & " - " & User0(H + 1).username0
            memoNewForm.toCombo.Items(H) = User0(H + 1).userNum0 & " - " & User0(H + 1).username0
        End If
        ' Record H + 1 is saved whether or not a new name was entered.
        savenopath(memoPath + "UserName6.fil", 0, H + 1, 4, Userln)      'Saves the new sales person in the file.
    End Sub

    Private Sub salesCombo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles salesCombo.Leave
    End Sub

    Private Sub UserChangeBut_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles salesCombo.MouseEnter
        helpbox.Text = sender.tag       ' Displays the help text for this control/button.
    End Sub

    Private Sub salesCombo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles salesCombo.KeyDown
        ' usernum is set before the key is examined, so Enter loads the file for the user
        ' currently shown.
        usernum = salesCombo.SelectedIndex + 1 ' this is the user no so the file is enter next.
        If e.KeyData = Keys.Enter Then
            LOADmemoFile("memo-" & usernum.ToString & ".fil", memoendi, memoLn)
            resetlistall()
            Timer1.Enabled = True
            ' The selection is set again after the reload so the combo keeps showing the chosen
            ' user.
            salesCombo.SelectedIndex = usernum - 1    ' restores name in box else it used logic of enter.
            SelectNextControl(sender, True, True, True, True)
            Exit Sub
        End If
        If e.KeyData = Keys.Space Then
            keysfind = ""                          ' Start over if Space is pressed
            helpbox.Text = ""
        End If
        ' Only codes 48 to 105 take part in the search. That covers the digits, the letters and
        ' the number pad.
        If e.KeyValue < Keys.D0 Or e.KeyValue > Keys.NumPad9 Then Exit Sub
        Dim k As Integer
        Dim keychar As String
        ' Key codes 96 to 105 are the number pad digits. Subtracting 48 turns them into the
        ' characters "0" to "9", so NumPad5 (101) becomes Chr(53), which is "5". Letter and
        ' top-row digit codes are already their own characters.
        If e.KeyValue >= Keys.NumPad0 Then keychar = Chr(e.KeyValue - 48) Else keychar = Chr(e.KeyCode) ' numeric Pad Keys on Num lock is off
        keysfind = keysfind + keychar
        ' Suppressing the key stops the combo's own first-letter selection from moving the list
        ' away from what this search picks.
        e.SuppressKeyPress = True          'ignore no find
        ' find Sales person name in the list
        k = 0
        Do
            helpbox.Text = keysfind & " .. " & Chr(e.KeyValue - 48)
            H = -1
            ' This routine resets the Customer list box to select the Customer 'keysfind' from Name ' 
            For i = 0 To salesCombo.Items.Count - 1
                ' Item text has the form "NN - name", so this test matches a typed user number
                ' from the start of the text, and only once two or more keys have been typed.
                If Strings.Left(Trim(salesCombo.Items(i).ToString) + Space(30), Len(keysfind)) = keysfind And Len(keysfind) > 1 Then
                    H = i   'found a customer
                    Exit For
                End If
                ' Position 6 skips the five characters "NN - ", so letters are matched against the
                ' upper-cased name. For example, "03 - Name" gives "NAME". This relies on the user
                ' number taking two characters.
                If Mid(UCase(Trim(salesCombo.Items(i).ToString)) + Space(30), 6, Len(keysfind)) = keysfind Then
                    H = i   'found a customer
                    Exit For
                End If
            Next i
            ' If a longer search string finds nothing, the search restarts once from the last key
            ' alone. k stops it from restarting a second time.
            If H = -1 And k = 0 And Len(keysfind) > 1 Then
                keysfind = keychar
                k = 1
                Beep()
            Else
                Exit Do
            End If
        Loop
        If H > -1 Then   ' Found something in the Name
            salesCombo.SelectedIndex = H
            usernum = H + 1
            LOADmemoFile("memo-" & usernum.ToString & ".fil", memoendi, memoLn)
            resetlistall()
            Timer1.Enabled = True
            salesCombo.SelectedIndex = usernum - 1    ' restores name in box else it used logic of enter.
        End If
    End Sub

    Private Sub salesCombo_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles salesCombo.DropDownClosed

    End Sub

    Private Sub salesCombo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles salesCombo.Click
        keysfind = ""       ' forget position picks first account in 'find absolute'
    End Sub

    ''' <summary>
    ''' While a find text is active, Done and the X button clear the find and reload the list
    ''' instead of exiting.
    ''' </summary>
    Private Sub Donebut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Donebut.Click, texitbut.Click
        If Trim(find) <> "" Then
            find = ""
            findBut.BackColor = Color.Transparent
            Donebut.BackColor = Color.Transparent
            memoForm_VisibleChanged(Nothing, Nothing)
        Else
            Application.Exit()
            End
        End If
    End Sub

    Private Sub tmaxbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmaxbut.Click
        memolist.Focus()
        ' A form narrower or shorter than normal, or taller than normal, returns to the 873 x 600
        ' layout. Otherwise it grows to the working height less 20. A screen less than 10 pixels
        ' taller than 600 keeps the 600 height.
        If Me.Height < Ht - 2 Or Me.Width < wt - 2 Then
            Me.Top = topp
            Me.Height = Ht
            Me.Width = wt
        Else
            If Me.Height > Ht + 5 Then
                Me.Top = topp
                Me.Height = Ht
                Me.Width = wt
            Else   'So Max reduces to menu bar to max size
                Me.Top = 5
                If Hgt - 10 < Ht Then
                    Me.Height = Ht
                Else
                    Me.Height = Hgt - 20
                End If
                Me.Width = wt
            End If
        End If
    End Sub

    Private Sub Tminbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tminbut.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub helpBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles helpBut.Click
        loadhelp("memo.htm")
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Select a memo and load it in the panel below
        On Error GoTo L0

        ' The timer fires once per enable. Clicks and key releases re-enable it, and KeyDown
        ' disables it, so holding an arrow key does not refill the detail panel at every step.
        Timer1.Enabled = False
        Dim Col As Color
        If memoendi > 0 Then
            listindex = memolist.FocusedItem.Index
            memoTextBox.Text = Trim(memoaray0(listindex + 1).description0)
            dateL.Text = Trim(memoaray0(listindex + 1).day0) & "-" & Trim(memoaray0(listindex + 1).Month0) & "-" _
            & Trim(memoaray0(listindex + 1).year0) & " | " & Trim(memoaray0(listindex + 1).time0)
            FromL.Text = Trim(User0(Val(memoaray0(listindex + 1).From0)).username0)
            TypeL.Text = Trim(typef(memoaray0(listindex + 1).memotype0))
            UrgentL.Text = Trim(urgentF(memoaray0(listindex + 1).urgent0))
            AccountL.Text = Trim(memoaray0(listindex + 1).Account0)
            ' These colour rules match the ones used for list rows, so the detail labels share the
            ' row's colour.
            Col = RGB(0, 64, 0)
            memoTextBox.ForeColor = Col
            If Mid(memoaray0(listindex + 1).urgent0, 1, 1) = "2" And Val(memoaray0(listindex + 1).read0) = 0 Then Col = Color.Red
            If Mid(memoaray0(listindex + 1).urgent0, 1, 1) = "3" And Val(memoaray0(listindex + 1).read0) = 0 Then Col = Color.DarkViolet
            If Mid(memoaray0(listindex + 1).urgent0, 1, 1) = "4" And Val(memoaray0(listindex + 1).read0) = 0 Then Col = Color.DarkBlue
            If Val(memoaray0(listindex + 1).read0) = 1 Then Col = RGB(96, 96, 96)
            If Mid(memoaray0(listindex + 1).urgent0, 1, 1) = "8" And Val(memoaray0(listindex + 1).read0) = 0 Then Col = Color.DarkOrange
            dateL.ForeColor = Col : FromL.ForeColor = Col : TypeL.ForeColor = Col : UrgentL.ForeColor = Col
            AccountL.ForeColor = Col
        Else
            memoTextBox.Text = " "
            dateL.Text = " "
            FromL.Text = " "
            TypeL.Text = " "
            UrgentL.Text = " "
            AccountL.Text = " "
        End If
        ' On an error the message is shown and execution resumes at the next statement.
        Exit Sub
L0:
        Beep() : MsgBox("error in timer tick")
        Resume Next
    End Sub

    Private Sub memolist_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles memolist.MouseClick
        ' A right click toggles the read flag in the same way as the Mark Read button, but only
        ' while the button panel is enabled.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ButPanel.Enabled Then
                If memolist.Items.Count < 1 Then Beep() : Exit Sub
                memolist.Focus()
                listindex = memolist.FocusedItem.Index
                If memolist.FocusedItem.Selected = False Then
                    MsgBox("The Last Memo Clicked was not Highlighted with Focus." & Chr(13) & "Please Click on a Highlighted memo Even if it looks ok.", MsgBoxStyle.Critical, "Memo list ")
                    Exit Sub
                End If
                If memolist.SelectedIndices.Count > 1 Then
                    MsgBox("More than one Memo was selected", MsgBoxStyle.Exclamation)  'remove if other readitem is needed
                    Exit Sub
                End If
                listArayNum = listindex + 1
                RecNum = Val(memoaray0(listArayNum).Recnum0)
                loadNoPath(memoPath + "memo-" & usernum.ToString & ".fil", 0, RecNum, 9, memoLn)
                If Val(memorec0.read0) = 1 Then
                    memorec0.read0 = "0"
                Else
                    memorec0.read0 = "1"
                End If
                memoaray0(listArayNum).read0 = memorec0.read0
                savenopath(memoPath + "memo-" & usernum.ToString & ".fil", 0, RecNum, 9, memoLn)
                ' The row is redrawn so the virtual list reads the updated read flag back from
                ' memoaray0.
                memolist.RedrawItems(listindex, listindex, False)
                Timer1.Enabled = True
            End If
        End If
    End Sub
    Private Sub memolist_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles memolist.MouseDoubleClick
    End Sub

    Private Sub memolist_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles memolist.MouseDown
        Timer1.Enabled = True
    End Sub

    Private Sub memolist_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles memolist.KeyDown
        Timer1.Enabled = False
    End Sub
    Private Sub memolist_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles memolist.KeyUp
        On Error Resume Next
        Dim i As Integer
        i = memolist.FocusedItem.Index
        RecNum = Val(memoaray0(i + 1).Recnum0)
        Timer1.Enabled = True
    End Sub

    Private Sub Splitter1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Splitter1.SplitterMoved
        loadone("MuSetup" & computer & ".fil", 0, 1, 7, compsetupln)
        ' MuSetup is reloaded first so its other fields are written back unchanged. Only the text
        ' panel height is replaced.
        CompSetup0.memotexthieght0 = textPanel.Height.ToString

        saveone("MuSetup" & computer & ".fil", 0, 1, 7, compsetupln)
    End Sub

    Private Sub newBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newBut.Click
        ' New memo - starts a new memo and switches to the new memo screen
        On Error Resume Next
        Dim i As Integer
        i = memolist.FocusedItem.Index
        RecNum = Val(memoaray0(i + 1).Recnum0)
        memoNewForm.Show()
        Me.Hide()
        ' Loads ComboBoxes and Sets them as default to the first line
        memoNewForm.FromCombo.SelectedIndex = usernum - 1   ' First User ComboBoxes
        If memoNewForm.typeCombo.SelectedIndex = -1 Then memoNewForm.typeCombo.SelectedIndex = 0
        If memoNewForm.urgentCombo.SelectedIndex = -1 Then memoNewForm.urgentCombo.SelectedIndex = 0
        ' Hours and minutes are padded to two digits. For example, 9:5 becomes "09:05".
        memoNewForm.TimeBox.Text = Strings.Right("0" & DateTime.Now.TimeOfDay.Hours, 2) & ":" & Strings.Right("0" & DateTime.Now.TimeOfDay.Minutes, 2)
        memoNewForm.dayBox.Text = dateday0
        memoNewForm.monthBox.Text = datemonth0
        memoNewForm.yearBox.Text = dateyear0
        memoNewForm.memoBox.Text = ""
        memoNewForm.emailbox.Text = ""
        memoNewForm.toCombo.Select()
        memoNewForm.toCombo.DroppedDown = True
        memoNewForm.Activate()
    End Sub

    Private Sub Donebut_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Donebut.MouseEnter, newBut.MouseEnter, readBut.MouseEnter, delBut.MouseEnter, printBut.MouseEnter, findBut.MouseEnter, ForwardBut.MouseEnter, ReceiveBut.MouseEnter, emailbut.MouseEnter, lastBut.MouseEnter

        helpbox.Text = sender.tag       ' Displays the help text for this control/button.
    End Sub
    Private Sub setdefaultBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles setdefaultBut.Click
        ' Sets this user as the default user / user that comes up first when the program is run.
        ' This info is saved in the Pinsetup file
        H = salesCombo.SelectedIndex     'H is the Sales Persons ID number in the sales persons box
        loadone("pinSetup" & computer & ".fil", 0, 1, 26, pinsetupln)   ' Load the setup file
        ' The user number is stored with two digits, so 7 is saved as "07".
        pinSetup0.user0 = Format(Val(User0(H + 1).userNum0), "00")     ' set as default user.
        saveone("pinSetup" & computer & ".fil", 0, 1, 26, pinsetupln)    ' save the all fields in pinsetup, user 0 is the only field changed.
    End Sub

    Private Sub readBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles readBut.Click
        If memolist.Items.Count < 1 Then Beep() : Exit Sub
        memolist.Focus()
        listindex = memolist.FocusedItem.Index
        If memolist.FocusedItem.Selected = False Then
            MsgBox("The Last Memo Clicked was not Highlighted with Focus." & Chr(13) & _
                   "Please Click on a Highlighted memo Even if it looks ok.", MsgBoxStyle.Critical, "Memo list ")
            Exit Sub
        End If
        If memolist.SelectedIndices.Count > 1 Then
            MsgBox("More than one Memo was selected", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Only one can be changed at a time
        ' Matches memoaray with the actual memo in the matching record all changes are saved to the memoaray 
        listArayNum = listindex + 1
        RecNum = Val(memoaray0(listArayNum).Recnum0)
        ' The record is reloaded from disk before the flag is toggled. The array entry then gets
        ' the same value, so the list and the file agree.
        loadNoPath(memoPath + "memo-" & usernum.ToString & ".fil", 0, RecNum, 9, memoLn)                ' read a memo
        If Val(memorec0.read0) = 1 Then
            memorec0.read0 = "0"
        Else
            memorec0.read0 = "1"
        End If
        memoaray0(listArayNum).read0 = memorec0.read0
        savenopath(memoPath + "memo-" & usernum.ToString & ".fil", 0, RecNum, 9, memoLn)
        memolist.RedrawItems(listindex, listindex, False)
        Timer1.Enabled = True
        ' The right-click tip is shown once per session, and only when there are fewer than five
        ' memos.
        If memoendi < 5 And Tagread = 0 Then
            Tagread = 1
            MsgBox("Tip: You can Right Click the list to Tag as Read.", vbInformation, " ")
        End If
    End Sub

    Private Sub delBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delBut.Click
        ' Clears the selected records in the memo file so they drop out of the list.
        Dim i As Integer
        memolist.Focus()
        If memolist.Items.Count < 1 Then Beep() : Exit Sub
        If memolist.FocusedItem.Selected = False Then
            MsgBox("The Last Contact Clicked was not Highlighted with Focus." & Chr(13) & _
                   "Please Click on a Highlighted memo Even if it looks ok.", MsgBoxStyle.Critical, "Memo list ")
            Exit Sub
        End If
        If memolist.SelectedIndices.Count > 1 Then       'if more than one is selected then ask to confirm
            If MsgBox("More than one Contact was selected is this ok to delete all.", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question) = MsgBoxResult.Cancel Then Exit Sub
        End If
        ' One or more items may be deleted / removed in this way:
        For Each i In memolist.SelectedIndices      'this line after 'for' sets the loop to  'for all indices selected'.
            RecNum = Val(memoaray0(i + 1).Recnum0)
            loadNoPath(memoPath + "memo-" & usernum.ToString & ".fil", 0, RecNum, 9, memoLn)
            ' The record itself stays in the file with its text fields blanked and its read flag
            ' set to 0.
            memorec0.read0 = 0
            memorec0.From0 = " "
            memorec0.description0 = " "
            memorec0.email0 = " "
            memorec0.Account0 = " "
            savenopath(memoPath + "memo-" & usernum.ToString & ".fil", 0, RecNum, 9, memoLn)
        Next
        listArayNum = listArayNum + 1
        memoForm_VisibleChanged(Nothing, Nothing)
    End Sub

    Private Sub ForwardBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForwardBut.Click
        On Error Resume Next
        If memolist.Items.Count < 1 Then Beep() : Exit Sub
        memolist.Focus()
        listindex = memolist.FocusedItem.Index
        If memolist.FocusedItem.Selected = False Then
            MsgBox("The Last Memo Clicked was not Highlighted with Focus." & Chr(13) _
                   & "Please Click on a Highlighted memo Even if it looks ok.", MsgBoxStyle.Critical, "Memo list ")
            Exit Sub
        End If
        If memolist.SelectedIndices.Count > 1 Then       'if more than one is selected then dispay notice to this effect
            MsgBox("More than one Memo was selected", MsgBoxStyle.Exclamation)     'remove if other readitem is needed
            Exit Sub
        End If
        ' Only one can be changed at a time
        ' Matches memoaray with the actual memo in the matching record all changes are saved to the memoaray (change memoaray first)
        listArayNum = listindex + 1
        RecNum = Val(memoaray0(listArayNum).Recnum0)
        loadNoPath(memoPath + "memo-" & usernum.ToString & ".fil", 0, RecNum, 9, memoLn)           ' Load an individual record number

        memoNewForm.Show()    ' Open Memo new 
        Me.Hide()
        ' Loads ComboBoxes and Sets them as default to the first line
        ' this next line changes the user to who this app. is for.
        memoNewForm.FromCombo.SelectedIndex = usernum - 1   ' First User ComboBoxes
        ' Codes above the normal range, such as the forwarded markers 6 and 8, are reset to 1
        ' before they seed the new-memo combos. A forwarded memo is therefore forwarded again as
        ' Mail with no urgency.
        If Val(memorec0.memotype0) > 5 Then memorec0.memotype0 = "1"      ' Type of Memo - Mail
        If Val(memorec0.urgent0) > 7 Then memorec0.urgent0 = "1"          ' urgency - 1 - None
        ' The combos are seeded only when they have no selection yet.
        If memoNewForm.typeCombo.SelectedIndex = -1 Then memoNewForm.typeCombo.SelectedIndex = Val(memorec0.memotype0)
        If memoNewForm.urgentCombo.SelectedIndex = -1 Then memoNewForm.urgentCombo.SelectedIndex = Val(memorec0.urgent0)
        memoNewForm.TimeBox.Text = Strings.Right("0" & DateTime.Now.TimeOfDay.Hours, 2) & ":" & Strings.Right("0" & DateTime.Now.TimeOfDay.Minutes, 2)
        memoNewForm.dayBox.Text = dateday0
        memoNewForm.monthBox.Text = datemonth0
        memoNewForm.yearBox.Text = dateyear0
        memoNewForm.memoBox.Text = Trim(memorec0.description0)
        memoNewForm.emailbox.Text = Trim(memorec0.email0)
        memoNewForm.toCombo.Select()
        memoNewForm.toCombo.DroppedDown = True
        ' put marker in contact to show it's distributed
        memorec0.urgent0 = "8"
        memorec0.memotype0 = "6"
        ' Only the original memo's copy on disk is marked. The form shown to the user already has
        ' its fields set from the values before the marker.
        savenopath(memoPath + "memo-" & usernum.ToString & ".fil", 0, RecNum, 9, memoLn)  'resave
        memoNewForm.Activate()
    End Sub

    Private Sub memoTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles memoTextBox.Leave
        ' updates memo array disc with changes
        If memolist.Items.Count < 1 Then Exit Sub
        listArayNum = listindex + 1
        RecNum = Val(memoaray0(listArayNum).Recnum0)
        loadNoPath(memoPath + "memo-" & usernum.ToString & ".fil", 0, RecNum, 9, memoLn)
        memorec0.description0 = Trim(memoTextBox.Text)
        savenopath(memoPath + "memo-" & usernum.ToString & ".fil", 0, RecNum, 9, memoLn)  'save record memo memofileyy
        memoaray0(listArayNum).description0 = Trim(memorec0.description0)
    End Sub

    Private Sub salesCombo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles salesCombo.SelectionChangeCommitted
        usernum = salesCombo.SelectedIndex + 1 ' this is the user no so the file is enter next.
        LOADmemoFile("memo-" & usernum.ToString & ".fil", memoendi, memoLn)
        resetlistall()
        Timer1.Enabled = True
        salesCombo.SelectedIndex = usernum - 1    ' restores name in box else it used logic of enter.
    End Sub

    ''' <summary>
    ''' utilform sets k: 0 cancels, 1 prints, and 2 opens printer setup and then shows the choice
    ''' again.
    ''' </summary>
    Public Sub printtype()
        ' Print the document
        Do
            k = 0   'assume to print 
            utilform.PrintPanel.Visible = True
            utilform.ShowDialog()
            Me.BringToFront()
            If k = 0 Then Exit Sub
            If k = 1 Then
                Me.Cursor = Cursors.WaitCursor
                pageNum = 1
                alinex = 4
                aliney = 4
                PrintDocument1.Print()
            End If
            If k = 2 Then
                Me.Cursor = Cursors.WaitCursor
                PrinterSetup(PrintDocument1, True, False, System.Drawing.Printing.PaperKind.A4, 1)
                Me.Cursor = Cursors.Default
            End If
        Loop While k = 2
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
    Handles PrintDocument1.PrintPage
        If doctype = 1 Then Printmemo(e)
        ' Printmemo sets pageNum to 0, so a memo prints as a single page.
        If pageNum = 0 Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If
        Me.Focus()
    End Sub
    ' Returns the description of the memo type
    Public Function typef(ByVal vu As Integer) As String
        If vu <= 1 Then typef = "Mail"
        If vu = 2 Then typef = "Ring Back"
        If vu = 3 Then typef = "Missed Call"
        If vu = 4 Then typef = "Contact Me"
        If vu = 5 Then typef = "Please Do"
        If vu >= 6 Then typef = "Forwarded"   ' Previouslst emailed to another
    End Function
    ''' <summary>
    ''' Codes of 1 or less read as "None", and codes of 8 or more read as "Forwarded".
    ''' </summary>
    Public Function urgentF(ByVal vu As Integer) As String
        If vu <= 1 Then urgentF = "None"
        If vu = 2 Then urgentF = "Urgent"
        If vu = 3 Then urgentF = "ASAP"
        If vu = 4 Then urgentF = "Today"
        If vu = 5 Then urgentF = "Tomorrow"
        If vu = 6 Then urgentF = "This Week"
        If vu = 7 Then urgentF = "Next Week"
        If vu >= 8 Then urgentF = "Forwarded"    ' Changed sent to another
    End Function
    Public Sub Printmemo(ByVal e As Object)
        ' Print Memo screen
        On Error GoTo L0
        Dim y As Integer
        y = 30
        'Heading font
        PFontSize = 14
        PFontName = "Arial"
        PFontBold = True
        PFontItalic = True
        PFontSize = 14
        PrintText(e, "Memo : " & Trim(typef(memorec0.memotype0)), 300, y, True)
        y = y + 35
        PFontSize = 10            'Regular sized font
        PFontItalic = False
        PrintText(e, "From : " & Trim(User0(Val(memorec0.From0)).username0), 30, y, True)
        PrintText(e, "Date/Time : " & Trim(memorec0.day0) & "-" & Trim(memorec0.Month0) & "-" & Trim(memorec0.year0) _
                  & "    " & Trim(memorec0.time0), 510, y, True)
        y = y + 18
        PrintText(e, "  To   : " & Trim(User0(usernum).username0), 32, y, True)
        PrintText(e, "Urgency : " & Trim(urgentF(memorec0.urgent0)), 521, y, True)
        y = y + 18
        PrintText(e, "Account No : " & Trim(memorec0.Account0), 499, y, True)
        y = y + 22
        PDrawWidth = 1
        PrintLine(e, 30, y, 765, y)
        PDrawWidth = 1
        PFontName = "Arial"
        PFontSize = 10
        PFontBold = True
        PFontItalic = False
        PDrawWidth = 0.25
        PFontItalic = True
        y = y + 15
        PrintText(e, "MEMO TEXT: ", 30, y, True)
        PFontItalic = False
        PFontBold = False
        y = y + 5
        If Trim(memorec0.description0) <> "" Then
            PFontBold = False
            y = y + 20
            formatlongtext(e, Trim(memorec0.description0), 715, 30, y)
        End If
        pageNum = 0       ' No more pages
        memolist.Focus()
        Exit Sub
L0:
        pageNum = 0       ' No more pages
        MsgBox(" Error in document " & Str(Err.Number) & Err.Description)
    End Sub
    Private Sub printBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles printBut.Click
        If memolist.Items.Count < 1 Then Exit Sub
        listArayNum = listindex + 1
        RecNum = Val(memoaray0(listArayNum).Recnum0)
        loadNoPath(memoPath + "memo-" & usernum.ToString & ".fil", 0, RecNum, 9, memoLn)    ' load a record from disc / unchanged
        doctype = 1
        printtype()
        Me.Activate()
    End Sub

    Private Sub findBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles findBut.Click
        find = InputBox("Input Text To find?" & Chr(13) & "From and Description Fields", "FIND", " ")
        memolist.Focus()
        memoForm_VisibleChanged(Nothing, Nothing)
        If Trim(find) <> "" Then findBut.BackColor = Color.OrangeRed Else findBut.BackColor = Color.Transparent
        If Trim(find) <> "" Then Donebut.BackColor = Color.OrangeRed Else Donebut.BackColor = Color.Transparent
    End Sub

    Private Sub memoTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles memoTextBox.Enter
        C1Spell1.CheckTyping(memoTextBox)
    End Sub

    Private Sub emailbut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles emailbut.Click
        memolist.Focus()
        If memolist.Items.Count < 1 Then Exit Sub
        listArayNum = listindex + 1
        RecNum = Val(memoaray0(listArayNum).Recnum0)
        ' reload message to ensure that the user has not more messages.
        loadNoPath(memoPath + "memo-" & usernum.ToString & ".fil", 0, RecNum, 9, memoLn)
        ' Bare line feeds become CR/LF pairs, and every "&" becomes the word "and".
        message1 = RTrim(memorec0.description0) + " "
        message1 = message1.Replace(vbLf, vbCrLf)
        message1 = message1.Replace("&", "and")
        EmailCust()
        Me.Activate()
        Me.BringToFront()
    End Sub
    ' =========================================================
    Public Sub EmailCust()
        emailForm.lheadCk.Visible = True
        emailForm.lheadCk.Checked = True
        emailForm.Host = Trim(pinSetup0.EmailSMTP0) & " "
        emailForm.From = Trim(pinSetup0.EmailAdd0) & " "                            ' entered address account to send the email
        If Trim(pinSetup0.EmailAdd0) = "" Then emailForm.From = Trim(HEAD0(6).textdata0)
        emailForm.To = Trim(memorec0.email0)
        emailForm.Subject = "Mail From " & Trim(User0(usernum).username0) & " at " & Trim(HEAD0(1).textdata0)
        emailForm.Message = typef(memorec0.memotype0) & " : " & Chr(13) _
                          & Chr(10) & "Urgency = " + urgentF(memorec0.urgent0) & " : " _
                          & Chr(13) & Chr(10) + "Account No.= " + Trim(memorec0.Account0) & " : " & Chr(13) & Chr(10) _
                          & Chr(13) + Chr(10) & message1
        ' SEND AN EMAIL
        Do
            emailForm.HTMLMessage = " "                            ' email setup set this to nothing forces it to reset if cut back
            ' When Outlook is selected, the dialog and SMTP send are skipped and the letterhead
            ' HTML is sent through Outlook instead.
            If Val(pinSetup0.useOutlook0) <> 0 Then GoTo L0   ' must be outlook selected then GOTO Long email form
            emailForm.ShowDialog()
            Me.Visible = True
            Me.Activate()
            Me.BringToFront()
            If emailForm.DialogResult = Windows.Forms.DialogResult.Cancel _
               Or emailForm.DialogResult = Windows.Forms.DialogResult.Ignore Then
                notePanel.Visible = False
                emailForm.Attachments = Nothing
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                notePanel.Visible = True            ' Message Box is on Yes I want to email do it
            End If
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' SendSMTPEmail returning True is treated as a failure. The loop then shows the dialog
            ' again with the text the user typed, until the send succeeds or the user cancels.
            If emailForm.SendSMTPEmail(Trim(pinSetup0.EmailSMTP0), emailForm.Message, emailForm.HTMLMessage, _
                                        emailForm.FromTxt.Text, emailForm.ToTxt.Text, "", emailForm.SubjectTxt.Text, _
                                        emailForm.Attachments) Then 'when error this comes up
                MsgBox("ERROR in sending mail please check the " _
                           & Rub, vbCritical, "EMAIL ERROR")
                notePanel.Visible = False
                Me.Cursor = Cursors.Default
                emailForm.Message = emailForm.MessageTxt.Text          ' re enter the letter typed in
            Else
                Exit Do      ' Ends the do loop
            End If
        Loop
        ' SEND A COPY IF ASKED OR SET.
        If emailForm.copyCk.Checked Then
            Dim sentTo As String = "Sent: " & Trim(memorec0.email0)
            If emailForm.SendSMTPEmail(Trim(pinSetup0.EmailSMTP0), emailForm.Message, emailForm.HTMLMessage, _
                                        emailForm.FromTxt.Text, emailForm.FromTxt.Text, " ", _
                                        "(COPY) " & sentTo & " / " & emailForm.SubjectTxt.Text, _
                                        emailForm.Attachments) Then 'when error this comes up
                MsgBox("ERROR in sending email 'COPY' please check " & Rub & _
                       " settings", vbCritical, _
                       "EMAIL ERROR")
            End If
        End If
        notePanel.Visible = False
        Me.Cursor = Cursors.Default
        GoTo L1
        ' This is using the Outlook defaults
L0:
        emailForm.Message = emailForm.letterheadhtml()
        emailForm.attachLHeadFile = True            ' This attaches the letterhead file
        emailForm.SendOutlookEmail(Trim(emailForm.Message) & "<BR>", emailForm.HTMLMessage, emailForm.To, " " _
         , {emailForm.Subject, Str(emailForm.Attachments)})
L1:
        ' back the screen is usual if the returned code is cancel
        emailForm.Attachments = Nothing
        notePanel.Visible = False
        Me.Cursor = Cursors.Default
    End Sub
    ' =========================================================
    Sub LOADHEAD()     ' Load letter head : letter head file Imported from old Excel system 
        ' One file / Line per record / record number = line number
        On Error Resume Next
        'Creates a blank letterhead file if it is not present already is a new letterhead
        'is required the user must load the pinsetup file before hand.
        Dim lheadFile As System.IO.FileInfo = New System.IO.FileInfo(NetPath & "lhead-" & computer & ".fil")
        ' A computer without its own letterhead gets copies of the default letterhead files, and
        ' its setup is pointed at letterhead 1.
        If Not lheadFile.Exists Then
            loadone("pinSetup" & computer & ".fil", 0, 1, 26, pinsetupln)
            pinSetup0.letterheadnum0 = "1"           ' Setup Letter head 1 
            FileCopy(NetPath + "lhead1.fil", NetPath & "lhead-" & computer & ".fil") ' LOADS DEF NAMES AND N WORDING
            FileCopy(NetPath + "lheadpic.bmp", NetPath & "lheadpic" & computer & ".bmp")   ' LOADS DEF Lheadpic for this computer
            FileCopy(NetPath + "lheadpic.jpg", NetPath & "lheadpic" & computer & ".jpg")   ' LOADS DEF Lheadpic for this computer
            lheadFile = Nothing
            saveone("pinSetup" & computer & ".fil", 0, 1, 26, pinsetupln)
        End If
        ' LOADS LETTER HEAD from LETTER HEAD DISC FILE.
        For lineNum As Integer = 1 To 18
            loadone("lhead-" & computer & ".fil", 18, lineNum, 5, 192) ' max data length is 42 + 150 for letter type
        Next
        On Error Resume Next
        If IO.File.Exists(NetPath + Trim(HEAD0(17).textdata0)) Then
            LogoImage = New Bitmap(NetPath + Trim(HEAD0(17).textdata0))
        Else
            HEAD0(17).textdata0 = ""
            LogoImage = New Bitmap(My.Resources.white)
        End If
        On Error Resume Next
    End Sub

    Private Sub texitbut_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles texitbut.MouseEnter, tmaxbut.MouseEnter, _
    Tminbut.MouseEnter, UserChangeBut.MouseEnter, helpBut.MouseEnter, setdefaultBut.MouseEnter, memolist.MouseEnter
        helpbox.Text = sender.tag       ' Displays the help text for this control/button.
    End Sub

    Private Sub memoTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles memoTextBox.MouseEnter
        helpbox.Text = sender.tag       ' Displays the help text for this control/button.
    End Sub
    ' =========================================================
    Private Sub memoForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Memocall()
    End Sub
    Private Sub ReceiveBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReceiveBut.Click
        Memocall()
    End Sub
    Sub Memocall()
        On Error Resume Next
        ' Record 1 of the user's memo file carries memotag0, the new-memo flag.
        loadNoPath(memoPath + "memo-" & usernum.ToString & ".fil", 0, 1, 3, memoLn)    ' load a record from disc / unchanged
        ' inbox check = mtemprec0.memotag is set to 1 when Activated calls and empty directory 
        If Val(mtemprec0.memotag0) > 0 Then ' Means there are new memos
            ' The flag is cleared and saved before the reload, so each arrival triggers the reload
            ' and the sound only once, even though Activated fires often.
            mtemprec0.memotag0 = "0"
            savenopath(memoPath + "memo-" & usernum.ToString & ".fil", 0, 1, 3, memoLn)
            memoForm_VisibleChanged(Nothing, Nothing)
            ' play sound
            On Error Resume Next
            Dim myPlayer As New System.Media.SoundPlayer("posdone.wav")      ' CASH REGISTER 
            myPlayer.Play()
            Application.DoEvents()
        End If
    End Sub

    Private Sub lastBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lastBut.Click
        If memolist.Items.Count < 1 Then Beep() : Exit Sub
        memolist.Columns(sort).Text = Mid(memolist.Columns(sort).Text, 2, Len(memolist.Columns(sort).Text) - 1)
        sort = 1
        ' Add the sort direction indicator to the new column.
        memolist.Columns(sort).Text = "*" + memolist.Columns(sort).Text
        listindex = memolist.FocusedItem.Index    '  Get the Listview index.
        listArayNum = listindex + 1      ' Get the Ararry Number
        ' RecNum 0 sends resetlistall to its fallback, the last entry under the column 1 sort,
        ' unless some record is numbered 0.
        RecNum = 0  ' This is the record number of startup or last contact clicked.
        resetlistall()
        memolist.Focus()
    End Sub

    Private Sub scrollPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles scrollPanel.Resize
        ' Four 53-pixel buttons need 212 pixels. Below 205, the page buttons are hidden and the
        ' two line buttons stay.
        If scrollPanel.Height < 205 Then
            PTopBut.Visible = False
            PBotBut.Visible = False
        Else
            PTopBut.Visible = True
            PBotBut.Visible = True
        End If
    End Sub

    Private Sub PTopBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PTopBut.Click
        memolist.Focus()
        ' The list takes focus first so the simulated Home key moves the list selection.
        My.Computer.Keyboard.SendKeys("{HOME}", True)
    End Sub

    Private Sub mUpBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mUpBut.Click
        memoTextBox.Focus()
        My.Computer.Keyboard.SendKeys("{UP}", True)
    End Sub

    Private Sub mDnBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mDnBut.Click
        memoTextBox.Focus()
        My.Computer.Keyboard.SendKeys("{DOWN}", True)
    End Sub

    Private Sub PBotBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBotBut.Click
        memolist.Focus()
        My.Computer.Keyboard.SendKeys("{END}", True)
    End Sub

    Private Sub upBut_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles upBut.MouseDown
        keyRepeat("{UP}", memolist, Timer1)
    End Sub

    Private Sub DnBut_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DnBut.MouseDown
        keyRepeat("{DOWN}", memolist, Timer1)
    End Sub

    Private Sub upBut_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles upBut.MouseUp, _
    DnBut.MouseUp
        ' keyrept is cleared on release and on leaving the button, so dragging off a held button
        ' also ends the hold.
        keyrept = 0
        memolist.Focus()
    End Sub
    Private Sub upBut_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles upBut.MouseLeave, _
    DnBut.MouseLeave
        keyrept = 0
        memolist.Focus()
    End Sub

End Class
