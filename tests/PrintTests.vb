''' <summary>
''' Tests the print menu behind printBut, the printer-setup path, a memo that fails to print, and
''' the wrapping done by TextLongprint. Each menu test first sends a memo and reloads it. A
''' PreviewPrintController keeps the rendered pages in memory, so no printer is needed and the page
''' count can be read back. The wrapping test passes a Page to PrintGraphicsWrapper so that the text
''' drawn can be compared with the input.
''' </summary>
Public Class PrintTests
    <Fact>
    Public Sub PrintMenuPrintsTheMemoPageAndExitPrintsNothing()
        Run(Sub()
                Send(1, 2, "print me")
                Reload()
                Dim pages As New List(Of String)
                ' The handler reads memorec0 at the moment each page prints, so it captures the
                ' record that is current then. Trim removes the padding of the fixed-width
                ' description field.
                Dim capture As System.Drawing.Printing.PrintPageEventHandler = Sub(s, e) pages.Add(Trim(memorec0.description0))
                AddHandler Main.PrintDocument1.PrintPage, capture
                ' The preview controller renders into memory, and GetPreviewPageInfo later reports
                ' how many pages were produced.
                Main.PrintDocument1.PrintController = New System.Drawing.Printing.PreviewPrintController
                Answering({"EXIT"}, Sub() Main.printBut.PerformClick())
                ' Choosing EXIT must not raise PrintPage at all.
                Assert.Empty(pages)
                Answering({"PRINT"}, Sub() Main.printBut.PerformClick())
                ' The handler is removed before the assertions so that later prints on the same
                ' PrintDocument1 add nothing to pages.
                RemoveHandler Main.PrintDocument1.PrintPage, capture
                Assert.Equal({"print me"}, pages)
                Assert.Single(CType(Main.PrintDocument1.PrintController, System.Drawing.Printing.PreviewPrintController).GetPreviewPageInfo())
            End Sub)
    End Sub

    <Fact>
    Public Sub SetupPrinterComesBackToTheMenu()
        Run(Sub()
                Send(1, 2, "print me")
                Reload()
                Answering({"SETUP", "Cancel", "No", "EXIT"}, Sub() Main.printBut.PerformClick())
                Assert.Equal(0, k)
            End Sub)
    End Sub

    <Fact>
    Public Sub AMemoThatFailsToPrintShowsTheErrorAndEndsTheJob()
        Run(Sub()
                Send(1, 2, "print me")
                Reload()
                ' The memo's type is changed to "X" in memory and written back to memo-1.fil, so
                ' the print run reads the altered record.
                memorec0 = Record("memo-1.fil", 1)
                memorec0.memotype0 = "X"
                savenopath(memoPath & "memo-1.fil", 0, 1, 9, memoLn)
                Main.PrintDocument1.PrintController = New System.Drawing.Printing.PreviewPrintController
                ' OK dismisses the error, and exactly one preview page must still come out.
                Answering({"PRINT", "OK"}, Sub() Main.printBut.PerformClick())
                Assert.Single(CType(Main.PrintDocument1.PrintController, System.Drawing.Printing.PreviewPrintController).GetPreviewPageInfo())
            End Sub)
    End Sub

    <Fact>
    Public Sub LongTextWrapsWithoutLosingALetter()
        Run(Sub()
                Dim text As String = "Please ring the supplier about the late order of paper and toner today"
                ' Sweeping widths from 60 to 160 makes the breaks fall at many different points in
                ' the sentence.
                For ln As Integer = 60 To 160
                    Dim page As New Page, T As Integer = 0
                    TextLongprint(New PrintGraphicsWrapper(page), text, ln, 0, T, 100, 15)
                    ' Spaces and hyphens are stripped from both sides because wrapping may drop
                    ' spaces or add hyphens at breaks. Every other letter must survive, in order.
                    Assert.Equal(text.Replace(" ", ""), String.Concat(page.Pieces).Replace(" ", "").Replace("-", ""))
                Next
            End Sub)
    End Sub

    ''' <summary>Stands for a page's graphics and keeps each piece of text drawn on it.</summary>
    Public Class Page
        Public ReadOnly Pieces As New List(Of String)

        ''' <summary>
        ''' Only the text is kept. Font, brush and position are ignored, so the wrapping test checks
        ''' content and not layout.
        ''' </summary>
        Public Sub DrawString(ByVal s As String, ByVal font As Font, ByVal brush As Brush, ByVal x As Single, ByVal y As Single)
            Pieces.Add(s)
        End Sub
    End Class
End Class
