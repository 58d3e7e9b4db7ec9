Public Class PrintTests
    <Fact>
    Public Sub PrintMenuPrintsTheMemoPageAndExitPrintsNothing()
        Run(Sub()
                Send(1, 2, "print me")
                Reload()
                Dim pages As New List(Of String)
                Dim capture As System.Drawing.Printing.PrintPageEventHandler = Sub(s, e) pages.Add(Trim(memorec0.description0))
                AddHandler Main.PrintDocument1.PrintPage, capture
                Main.PrintDocument1.PrintController = New System.Drawing.Printing.PreviewPrintController
                Answering({"EXIT"}, Sub() Main.printBut.PerformClick())
                Assert.Empty(pages)
                Answering({"PRINT"}, Sub() Main.printBut.PerformClick())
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
End Class
