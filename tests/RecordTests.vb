''' <summary>The record rules of MemoMod and Printing that the jobs rest on.</summary>
Public Class RecordTests
    ''' <summary>
    ''' Builds one record in the memo layout: tag "0", record number padded to 4, read flag, day,
    ''' month "11", year "2026", time, from, type "3", urgent "4", account "ACC12", text padded to
    ''' 1000, email padded to 48, then 43 spaces. With two-character read, day and from fields, each
    ''' record is 1120 characters.
    ''' </summary>
    Private Function Raw(ByVal recnum As String, ByVal read As String, ByVal day As String, ByVal from As String, ByVal text As String) As String
        Return "0" & recnum.PadRight(4) & read & day & "11" & "2026" & "08:15" & from & "3" & "4" & "ACC12" & text.PadRight(1000) & "x@localhost".PadRight(48) & Space(43)
    End Function

    <Fact>
    Public Sub LoadMemoFileReadsTheLayoutSkipsFreeSlotsAndFilters()
        Run(Sub()
                User0(5).username0 = "Eve"
                ' Record 2 has a blank from field and no text, making it a free slot. The loader
                ' skips it, so memoendi is 2 and memoaray0 is filled from index 1 with records 1
                ' and 3.
                IO.File.WriteAllText(memoPath & "memo-9.fil", Raw("1", "1 ", "05", "02", "first memo") & Raw("2", "0 ", "06", "  ", "") & Raw("3", "0 ", "07", "05", "second memo"))
                LOADmemoFile("memo-9.fil", memoendi, memoLn)
                Assert.Equal(2, memoendi)
                Dim m As MemoRec = memoaray0(1)
                Assert.Equal({"0", "1   ", "1 ", "05", "11", "2026", "08:15", "02", "3", "4", "ACC12", "first memo", "x@localhost"},
                             {m.memotag0, m.Recnum0, m.read0, m.day0, m.Month0, m.year0, m.time0, m.From0, m.memotype0, m.urgent0, m.Account0, Trim(m.description0), Trim(m.email0)})
                Assert.Equal("3   ", memoaray0(2).Recnum0)
                ' With find set to "SECOND" only record 3 is loaded, so the match ignores case.
                ' With "eve", which is user 5's name, only record 3 remains, and record 3 is the
                ' one from "05".
                find = "SECOND"
                LOADmemoFile("memo-9.fil", memoendi, memoLn)
                Assert.Equal({"3   "}, {memoaray0(1).Recnum0})
                find = "eve"
                LOADmemoFile("memo-9.fil", memoendi, memoLn)
                Assert.Equal(1, memoendi)
                ' find is reset so that later loads are not filtered.
                find = ""
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveFillsTheFirstFreeSlotElseAppendsAndFlagsRecordOne()
        Run(Sub()
                ' Slot 1 is free and slot 2 is in use. The first Send takes slot 1 and the second
                ' appends as record 3, so the file grows to exactly 3 × memoLn.
                IO.File.WriteAllText(memoPath & "memo-9.fil", Raw("1", "0 ", "05", "  ", "") & Raw("2", "0 ", "06", "02", "kept"))
                Send(9, 3, "into the free slot")
                Assert.Equal("1", Trim(memorec0.Recnum0))
                Send(9, 3, "appended")
                Assert.Equal("3", Trim(memorec0.Recnum0))
                Assert.Equal(3 * memoLn, New IO.FileInfo(memoPath & "memo-9.fil").Length)
                ' Record 1's tag reads "1" after the saves, although Raw wrote "0".
                Assert.Equal({"1", "into the free slot", "kept", "appended"},
                             {Record("memo-9.fil", 1).memotag0, Trim(Record("memo-9.fil", 1).description0), Trim(Record("memo-9.fil", 2).description0), Trim(Record("memo-9.fil", 3).description0)})
            End Sub)
    End Sub

    <Fact>
    Public Sub SortKeysPutReadFirstThenDateAndSortOnlyTheSlice()
        Dim memos(3) As MemoRec
        memos(1) = New MemoRec With {.read0 = "0 ", .year0 = "2026", .Month0 = "12", .day0 = "01", .time0 = "10:00", .Recnum0 = "1   ", .From0 = "03"}
        memos(2) = New MemoRec With {.read0 = "1 ", .year0 = "2026", .Month0 = "11", .day0 = "30", .time0 = "09:00", .Recnum0 = "2   ", .From0 = "01"}
        memos(3) = New MemoRec With {.read0 = "0 ", .year0 = "2025", .Month0 = "01", .day0 = "02", .time0 = "08:00", .Recnum0 = "3   ", .From0 = "02"}
        ' sorted refers to the same array as memos, so each ArraySort reorders the records in
        ' place. Index 0 is left unused.
        Dim sorted As Array = memos
        ' Key 1 over elements 1 to 3 puts the read memo 2 first, then memo 3 from 2025 before memo
        ' 1 from 2026.
        ArraySort(sorted, 1, 1, 3)
        Assert.Equal({"2   ", "3   ", "1   "}, {sorted(1).Recnum0, sorted(2).Recnum0, sorted(3).Recnum0})
        ArraySort(sorted, 4, 1, 3)
        Assert.Equal({"1   ", "3   ", "2   "}, {sorted(1).Recnum0, sorted(2).Recnum0, sorted(3).Recnum0})
        ' Only elements 2 and 3 are sorted, so element 1 keeps its place while the last two swap
        ' to 2, 3.
        ArraySort(sorted, 2, 2, 3)
        Assert.Equal({"1   ", "2   ", "3   "}, {sorted(1).Recnum0, sorted(2).Recnum0, sorted(3).Recnum0})
    End Sub

    <Fact>
    Public Sub BCaseCapitalisesAfterSpacePeriodAndCommaAndAppendsASpace()
        ' Letters at the start and after a space, period or comma are capitalised, and a trailing
        ' space is added. Empty input gives a single space.
        Assert.Equal("Smith,J.K Jones ", BCaseF("smith,j.k jones"))
        Assert.Equal("X ", BCaseF("x"))
        Assert.Equal(" ", BCaseF(""))
    End Sub

    <Fact>
    Public Sub LongTextBreaksAtLineEndsAndWrapsWideLines()
        Run(Sub()
                Using page As New Bitmap(850, 1100), g As Graphics = Graphics.FromImage(page)
                    Dim args As New PrintGraphicsWrapper(g)
                    Dim t As Integer = 0
                    ' With a bare vbLf, t ends at 30. With vbCrLf it ends at 45, one step of 15
                    ' more, so only CR LF starts a new line.
                    formatlongtext(args, "one" & vbLf & "two", 715, 30, t)
                    Assert.Equal(30, t)
                    t = 0
                    formatlongtext(args, "one" & vbCrLf & "two", 715, 30, t)
                    Assert.Equal(45, t)
                    t = 0
                    ' Sixty words in a width of 300 must wrap over several lines, which puts t
                    ' between 60 and 150.
                    formatlongtext(args, String.Join(" ", Enumerable.Repeat("words", 60)), 300, 30, t)
                    Assert.InRange(t, 60, 150)
                End Using
            End Sub)
    End Sub
End Class
