Imports System.Drawing.Printing

Public Class PrintingTests

    <Fact>
    Public Sub ThePrintDialogButtonPrintsTheChosenPagesOfTheSheets()
        Dim before As String() = PdfFiles()
        ' The two answers serve the two modals expected below: frmPubNET, then the print dialog
        ' asking for pages 2 to 3.
        Using window As prjClient.frmClient = OpenSample(), answers As New ModalAnswers(ModalAnswers.Accept, ModalAnswers.ChoosePages(2, 3))
            window.btnPrintWithDialog.PerformClick()
            Assert.Equal({"frmPubNET", "DialogForm"}, answers.Seen)
        End Using
        Dim pages As String() = PrintedPages(before)
        Assert.Equal(2, pages.Length)
        ' Page 2 holds records 31 to 60, and page 3 holds the last ten, 61 to 70.
        Assert.StartsWith("FirstName31 LastNa", pages(0).Trim())
        Assert.Contains("PostalCode60", pages(0))
        Assert.Contains("NoStreet61", pages(1))
        Assert.Contains("City70", pages(1))
    End Sub

    <Fact>
    Public Sub TheNoDialogButtonPrintsOneDymoLabelPerPage()
        Dim before As String() = PdfFiles()
        Using window As prjClient.frmClient = OpenSample(), answers As New ModalAnswers()
            window.btnPrintWithoutDialog.PerformClick()
            Assert.Equal({"frmPubNET"}, answers.Seen)
        End Using
        Dim pages As String() = PrintedPages(before)
        ' Each of the 70 records becomes its own page, with its four lines separated by line
        ' feeds.
        Assert.Equal(70, pages.Length)
        Assert.Equal({"FirstName1 LastName1", "NoStreet1", "City1", "PostalCode1"}, pages(0).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries))
        Assert.Contains("PostalCode70", pages(69))
    End Sub

    ''' <summary>Renders pages through the PrintPage handler without a printer.</summary>
    Private Shared Function Render(printer As LabelPrinter) As Integer
        ' A PreviewPrintController lets Print run the PrintPage handler without a printer; the
        ' length of its page info is the number of pages produced.
        printer.melretraPrintDocument.PrintController = New PreviewPrintController()
        printer.melretraPrintDocument.Print()
        Return CType(printer.melretraPrintDocument.PrintController, PreviewPrintController).GetPreviewPageInfo().Length
    End Function

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub PagesRunFromAboveCurrentPageToVarPrintToThenCurrentPageResets(showPrintDialog As Boolean)
        Dim printer As LabelPrinter = ArrayPrinter(70)
        printer.ShowPrintDialog = showPrintDialog
        printer.mapDocument()
        printer.CurrentPage = 1
        printer.varPrintTo = 2
        ' With CurrentPage at 1 and varPrintTo at 2, only page 2 is produced. CurrentPage then
        ' resets to 0, so the second run yields pages 1 and 2.
        Assert.Equal(1, Render(printer))
        Assert.Equal(0, printer.CurrentPage)
        Assert.Equal(2, Render(printer))
    End Sub

    ''' <summary>
    ''' With the print dialog on, preview mode draws the grid when ShowPreviewGrid is set. Printer
    ''' mode draws it only when both ShowPreviewGrid and PrintGrid are set. With the dialog off,
    ''' printer mode draws it on PrintGrid alone, for one page or two.
    ''' </summary>
    <Theory>
    <InlineData(True, False, True, False, 1, True)>
    <InlineData(True, True, True, False, 1, False)>
    <InlineData(True, True, True, True, 1, True)>
    <InlineData(True, True, False, True, 1, False)>
    <InlineData(False, True, False, True, 1, True)>
    <InlineData(False, True, False, True, 2, True)>
    Public Sub TheGridIsDrawnWherePrintGridAndShowPreviewGridAsk(showPrintDialog As Boolean, toPrinter As Boolean, showPreviewGrid As Boolean, printGrid As Boolean, pages As Integer, drawn As Boolean)
        Dim printer As LabelPrinter = ArrayPrinter(70)
        printer.ShowPrintDialog = showPrintDialog
        printer.ShowPreviewGrid = showPreviewGrid
        printer.PrintGrid = printGrid
        printer.mapDocument()
        printer.printMode = If(toPrinter, LabelPrinter.ePrintMode.modePrinter, LabelPrinter.ePrintMode.modePreview)
        printer.varPrintTo = pages
        Render(printer)
        ' A non-zero GridRect top is taken as the sign that the grid was drawn.
        Assert.Equal(drawn, printer.GridRect.cTop <> 0)
    End Sub

End Class
