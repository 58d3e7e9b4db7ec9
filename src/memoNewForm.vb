''' <summary>
''' The new-memo screen. memoForm fills the user combos at load and the boxes for New and Forward,
''' then hides itself; Send saves the memo into the recipient's memo file and Cancel goes back
''' without saving. Both hide this form and show memoForm again, which reloads its list.
''' </summary>
Public Class memoNewForm

    Private Sub memoNewForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Combo index is the memo's code, so typeCombo lists typef(0 To 5) and urgentCombo
        ' urgentF(0 To 7).
        For code As Integer = 0 To 7
            If code <= 5 Then typeCombo.Items.Add(memoForm.typef(code))
            urgentCombo.Items.Add(memoForm.urgentF(code))
        Next
    End Sub

    Private Sub SendBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendBut.Click
        If toCombo.SelectedIndex = -1 Then
            MsgBox("Please pick who the Memo is to.", MsgBoxStyle.Exclamation, "New Memo")
            toCombo.Select()
            Exit Sub
        End If
        ' A new memo is unread; From0 is the sender's two-digit user number.
        memorec0.memotag0 = "0"
        memorec0.read0 = "0"
        memorec0.day0 = dayBox.Text
        memorec0.Month0 = monthBox.Text
        memorec0.year0 = yearBox.Text
        memorec0.time0 = TimeBox.Text
        memorec0.From0 = Format(FromCombo.SelectedIndex + 1, "00")
        memorec0.memotype0 = typeCombo.SelectedIndex.ToString
        memorec0.urgent0 = urgentCombo.SelectedIndex.ToString
        ' A trailing space keeps blank fields blank: an empty fixed string is written as NULs.
        memorec0.Account0 = accountBox.Text & " "
        memorec0.description0 = memoBox.Text & " "
        memorec0.email0 = emailbox.Text & " "
        memorec0.spare0 = " "
        FindEmptyMemoRecAndSave("memo-" & (toCombo.SelectedIndex + 1).ToString & ".fil", 0, 0, memoLn)
        CancelBut_Click(Nothing, Nothing)
    End Sub

    Private Sub CancelBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBut.Click
        ' Clearing the selections lets the next New or Forward seed the combos again.
        toCombo.SelectedIndex = -1
        typeCombo.SelectedIndex = -1
        urgentCombo.SelectedIndex = -1
        accountBox.Text = ""
        Hide()
        memoForm.Show()
    End Sub
End Class
