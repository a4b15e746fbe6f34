''' <summary>
''' Opens the print preview, either from PrintLabels or from the sample window's buttons. It checks
''' the toolbar, zoom menu, page counter and layout controls, and the print and printer dialog
''' buttons, whose output is read back from new PDF files. The helpers find controls by position, so
''' the toolbar must stay first and the preview control second in the dialog's Controls. Every test
''' closes its previews in Finally, so a failed assertion does not leave a window open for later
''' tests.
''' </summary>
Public Class PreviewTests

    Private Shared Function Bar(preview As Form) As ToolBar
        Return CType(preview.Controls(0), ToolBar)
    End Function

    Private Shared Function PreviewControl(preview As Form) As PrintPreviewControl
        Return CType(preview.Controls(1), PrintPreviewControl)
    End Function

    ''' <summary>Opens the preview of 70 array records as PrintLabels opens it.</summary>
    Private Shared Function Preview(printer As LabelPrinter) As ExtendedPrintPreviewDialog
        Using answers As New ModalAnswers()
            ' frmPubNET must be the only modal shown while opening; the preview dialog itself is
            ' fetched afterwards with OpenPreview.
            printer.PrintLabels(True)
            Assert.Equal({"frmPubNET"}, answers.Seen)
        End Using
        Return OpenPreview()
    End Function

    <Fact>
    Public Sub TheArraysButtonOpensThePreviewWithItsSettings()
        Using window As prjClient.frmClient = OpenSample(), answers As New ModalAnswers()
            window.btnArrays.PerformClick()
            Dim opened As ExtendedPrintPreviewDialog = OpenPreview()
            Try
                Assert.Equal({"frmPubNET"}, answers.Seen)
                Assert.Equal("   This is your preview text", opened.Text)
                Assert.False(PreviewControl(opened).AutoZoom)
                Assert.Equal(0.125, PreviewControl(opened).Zoom)
                Assert.Equal(Color.DarkCyan, PreviewControl(opened).BackColor)
                Assert.Equal(Color.LightGreen, Bar(opened).Controls.OfType(Of NumericUpDown)().Single().BackColor)
                Assert.Equal("Page  1  of  3", Bar(opened).Controls.OfType(Of Label)().Single().Text)
                Assert.Equal("Show printer dialog", Bar(opened).Buttons(9).ToolTipText)
                ' The icon path is resolved against the application's startup folder.
                Assert.Equal(Application.StartupPath & "\scml3.ico", opened.classeTampon.PreviewIconPath)
            Finally
                ClosePreviews()
            End Try
        End Using
    End Sub

    <Theory>
    <InlineData(LabelPrinter.clsEnumZoom._Auto, 0, 0.0)>
    <InlineData(LabelPrinter.clsEnumZoom._500percent, 1, 5.0)>
    <InlineData(LabelPrinter.clsEnumZoom._200percent, 2, 2.0)>
    <InlineData(LabelPrinter.clsEnumZoom._150percent, 3, 1.5)>
    <InlineData(LabelPrinter.clsEnumZoom._100percent, 4, 1.0)>
    <InlineData(LabelPrinter.clsEnumZoom._75percent, 5, 0.75)>
    <InlineData(LabelPrinter.clsEnumZoom._50percent, 6, 0.5)>
    <InlineData(LabelPrinter.clsEnumZoom._25percent, 7, 0.25)>
    <InlineData(LabelPrinter.clsEnumZoom._10percent, 8, 0.1)>
    <InlineData(LabelPrinter.clsEnumZoom._12pt5percent, -1, 0.125)>
    Public Sub TheStartUpZoomSetsThePreview(zoom As LabelPrinter.clsEnumZoom, checkedItem As Integer, factor As Double)
        Dim printer As LabelPrinter = ArrayPrinter(70)
        printer.ZoomStartUp = zoom
        Dim opened As ExtendedPrintPreviewDialog = Preview(printer)
        Try
            Assert.Equal(factor = 0, PreviewControl(opened).AutoZoom)
            If factor <> 0 Then Assert.Equal(factor, PreviewControl(opened).Zoom, 6)
            Dim zoomItems As Menu.MenuItemCollection = Bar(opened).Buttons(1).DropDownMenu.MenuItems
            ' Exactly one zoom item must be checked: the one for the chosen zoom.
            If checkedItem >= 0 Then Assert.Equal({checkedItem}, Enumerable.Range(0, 9).Where(Function(i) zoomItems(i).Checked))
        Finally
            ClosePreviews()
        End Try
    End Sub

    <Fact>
    Public Sub ThePageLabelFollowsTheCounter()
        Dim opened As ExtendedPrintPreviewDialog = Preview(ArrayPrinter(70))
        Try
            Bar(opened).Controls.OfType(Of NumericUpDown)().Single().Value = 2
            ' Seventy records at thirty a page make three pages, and moving the counter to 2 must
            ' rewrite the label.
            Assert.Equal("Page  2  of  3", Bar(opened).Controls.OfType(Of Label)().Single().Text)
        Finally
            ClosePreviews()
        End Try
    End Sub

    <Theory>
    <InlineData(3, 1, 1)>
    <InlineData(4, 2, 1)>
    <InlineData(5, 3, 1)>
    <InlineData(6, 2, 2)>
    Public Sub TheLayoutButtonsAndMenuItemsSetTheLayout(button As Integer, columns As Integer, rows As Integer)
        Dim opened As ExtendedPrintPreviewDialog = Preview(ArrayPrinter(70))
        Try
            Dim items As Menu.MenuItemCollection = Bar(opened).Buttons(1).DropDownMenu.MenuItems
            Dim other As Integer = If(button = 3, 4, 3)
            ' A different layout is picked first, so the click under test has to change the state.
            items(other + 6).PerformClick()
            Assert.True(items(other + 6).Checked)
            ClickToolBarButton(Bar(opened), button)
            Assert.Equal(columns, PreviewControl(opened).Columns)
            Assert.Equal(rows, PreviewControl(opened).Rows)
            Assert.Equal({button + 6}, Enumerable.Range(0, items.Count).Where(Function(i) items(i).Checked))
            ' Reverse order: the other button first, then the menu item under test.
            ClickToolBarButton(Bar(opened), other)
            items(button + 6).PerformClick()
            Assert.Equal(columns, PreviewControl(opened).Columns)
            Assert.Equal(rows, PreviewControl(opened).Rows)
            Assert.Equal({button + 6}, Enumerable.Range(0, items.Count).Where(Function(i) items(i).Checked))
        Finally
            ClosePreviews()
        End Try
    End Sub

    <Fact>
    Public Sub TheCustomLabelPreviewsPrintButtonPrintsEveryPage()
        Dim before As String() = PdfFiles()
        Using window As prjClient.frmClient = OpenSample(), answers As New ModalAnswers()
            window.btnCustomLabel.PerformClick()
            Try
                Assert.Equal(0.75, PreviewControl(OpenPreview()).Zoom)
                ' Toolbar button 0 prints every page, which gives 9 pages, the last ending with
                ' record 70.
                ClickToolBarButton(Bar(OpenPreview()), 0)
            Finally
                ClosePreviews()
            End Try
        End Using
        Dim pages As String() = PrintedPages(before)
        Assert.Equal(9, pages.Length)
        Assert.StartsWith("FirstName1 LastName1", pages(0).Trim())
        Assert.Contains("PostalCode70", pages(8))
    End Sub

    <Fact>
    Public Sub ThePrinterDialogButtonPrintsTheChosenRange()
        Dim printer As LabelPrinter = ArrayPrinter(70)
        printer.ShowPrintDialog = True
        Dim opened As ExtendedPrintPreviewDialog = Preview(printer)
        Dim before As String() = PdfFiles()
        Try
            Using answers As New ModalAnswers(ModalAnswers.ChoosePages(2, 3))
                ' Button 9 opens the printer dialog, which is answered with pages 2 to 3.
                ClickToolBarButton(Bar(opened), 9)
            End Using
            Assert.Equal(2, printer.varPrintFrom)
            Assert.Equal(3, printer.varPrintTo)
            ' CurrentPage is back at zero after printing, so a later print starts from the first
            ' page.
            Assert.Equal(0, printer.CurrentPage)
            Dim pages As String() = PrintedPages(before)
            Assert.Equal(2, pages.Length)
            ' Page 2 begins at record 31 because each page holds thirty labels.
            Assert.StartsWith("Name31", pages(0).Trim())
        Finally
            ClosePreviews()
        End Try
    End Sub

End Class
