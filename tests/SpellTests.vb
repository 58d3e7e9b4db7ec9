''' <summary>
''' Checks spell marking in memoTextBox. After a memo is sent and reloaded, focus events are raised
''' on the box and text is set in it. Marked then reports which words are underlined. Words listed
''' in custom.txt are accepted, and leaving the box saves its text to the memo record.
''' </summary>
Public Class SpellTests
    ''' <summary>
    ''' Selects each whitespace-separated word in turn and keeps the ones whose selection font is
    ''' underlined. As a side effect, the box's selection is moved.
    ''' </summary>
    Private Function Marked() As String()
        Dim box As RichTextBox = Main.memoTextBox
        Return Text.RegularExpressions.Regex.Matches(box.Text, "\S+").Cast(Of Text.RegularExpressions.Match).Where(
            Function(w)
                box.Select(w.Index, w.Length)
                Return box.SelectionFont.Underline
            End Function).Select(Function(w) w.Value).ToArray()
    End Function

    <Fact>
    Public Sub TypingMarksMisspeltWordsOnceAndCustomWordsAreAccepted()
        Run(Sub()
                Send(1, 2, "x")
                Reload()
                Settle()
                ' Enter, Leave and Enter again, so a repeated enter is covered and each misspelt
                ' word must still come out once.
                Raise(Main.memoTextBox, "OnEnter", EventArgs.Empty)
                Raise(Main.memoTextBox, "OnLeave", EventArgs.Empty)
                Raise(Main.memoTextBox, "OnEnter", EventArgs.Empty)
                Main.memoTextBox.Text = "Plese call teh customer at 10am"
                Assert.Equal({"Plese", "teh"}, Marked())
                Main.memoTextBox.Select(0, 5)
                Assert.Equal(Color.Red, Main.memoTextBox.SelectionColor)
                ' custom.txt exists only while the text changes, and the trailing space makes the
                ' text differ, so marking runs again against the custom word.
                IO.File.WriteAllText("custom.txt", "teh" & vbLf)
                Main.memoTextBox.Text = "Plese call teh customer at 10am "
                IO.File.Delete("custom.txt")
                Assert.Equal({"Plese"}, Marked())
                Raise(Main.memoTextBox, "OnLeave", EventArgs.Empty)
                ' Leaving the box saves its text, without the trailing space, into record 1.
                Assert.Equal("Plese call teh customer at 10am", Trim(Record("memo-1.fil", 1).description0))
            End Sub)
    End Sub
End Class
