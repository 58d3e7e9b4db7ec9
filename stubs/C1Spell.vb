' Stand-in for the commercial spell checker C1.Win.C1Spell.C1Spell, which no registry here
' serves. It holds only the members memoForm uses. CheckTyping underlines misspelt words while the
' user types; the spelling itself is WeCantSpell.Hunspell with Debian's hunspell-en-gb dictionary
' when MainDictFile is empty, and the words of the CustomDictFiles are accepted.
Namespace C1.Win.C1Spell

    Public Class C1Spell
        Inherits System.ComponentModel.Component

        Public Property CustomDictFiles As String()
        Public Property DialogChangedWord As String
        Public ReadOnly Property DialogProp As New SpellDialogProperties
        Public Property HelpBtnVisible As Boolean
        Public Property IgnoreWithNumbers As Boolean
        Public Property IntegerTag As Integer
        Public Property MainDictFile As String = ""
        Public Property OptionBtnVisible As Boolean
        Public Property Tag As Object
        Public Property UnderlineColor As Color = Color.Red

        Private ReadOnly watched As New List(Of RichTextBox)
        Private words As WeCantSpell.Hunspell.WordList
        Private marking As Boolean

        ''' <summary>
        ''' Marks the box now and again after each change of its text. A box already watched is
        ''' left alone, so calling this on every Enter does not add a second watch.
        ''' </summary>
        Public Sub CheckTyping(ByVal box As RichTextBox)
            If watched.Contains(box) Then Exit Sub
            watched.Add(box)
            AddHandler box.TextChanged, Sub(sender As Object, e As EventArgs) MarkWords(box)
            MarkWords(box)
        End Sub

        Private Sub MarkWords(ByVal box As RichTextBox)
            If marking Then Exit Sub
            marking = True
            Dim selStart As Integer = box.SelectionStart, selLength As Integer = box.SelectionLength
            Dim plain As New Font(box.Font, FontStyle.Regular)
            Dim marked As New Font(box.Font, FontStyle.Underline)
            Dim custom As HashSet(Of String) = CustomWords()
            box.SelectAll()
            box.SelectionFont = plain
            box.SelectionColor = box.ForeColor
            For Each word As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(box.Text, "[A-Za-z0-9']+")
                If Not IsKnown(word.Value.Trim("'"c), custom) Then
                    box.Select(word.Index, word.Length)
                    box.SelectionFont = marked
                    box.SelectionColor = UnderlineColor
                End If
            Next
            box.Select(selStart, selLength)
            marking = False
        End Sub

        Private Function IsKnown(ByVal word As String, ByVal custom As HashSet(Of String)) As Boolean
            If word = "" OrElse custom.Contains(word.ToLower) Then Return True
            If System.Text.RegularExpressions.Regex.IsMatch(word, "[0-9]") Then
                If IgnoreWithNumbers Then Return True
            End If
            If words Is Nothing Then
                Dim dictFile As String = MainDictFile
                If Trim(dictFile) = "" Then dictFile = "/usr/share/hunspell/en_GB.dic"
                words = WeCantSpell.Hunspell.WordList.CreateFromFiles(dictFile)
            End If
            Return words.Check(word)
        End Function

        Private Function CustomWords() As HashSet(Of String)
            Dim found As New HashSet(Of String)
            If CustomDictFiles Is Nothing Then Return found
            For Each file As String In CustomDictFiles
                If IO.File.Exists(file) Then
                    For Each line As String In IO.File.ReadAllLines(file)
                        If Trim(line) <> "" Then found.Add(Trim(line).ToLower)
                    Next
                End If
            Next
            Return found
        End Function
    End Class

    Public Class SpellDialogProperties
        Public Property Font As Font
        Public Property Location As Point
        Public Property Title As String
    End Class
End Namespace
