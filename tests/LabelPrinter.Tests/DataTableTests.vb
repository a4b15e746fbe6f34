''' <summary>
''' Checks that a data table reaches the label pages by two routes: the sample window's data table
''' button, and UseData followed by mapDocument. Each result is read back through cPage and Etiqu.
''' </summary>
Public Class DataTableTests

    <Fact>
    Public Sub TheDataTableButtonPreviewsOneLabelPerRowOfTheGridsTable()
        Using window As prjClient.frmClient = OpenSample(), answers As New ModalAnswers()
            window.btnDataTable.PerformClick()
            Dim printer As LabelPrinter = OpenPreview().classeTampon
            ClosePreviews()
            Assert.Equal({"frmPubNET"}, answers.Seen)
            Assert.Equal(2, printer.TotalPages)
            ' Each column of the grid's row fills one line of the label, and a sixth line stays
            ' Nothing.
            Assert.Equal({"Anna Berger", "10 Maple Street", "Springfield", "62701", "USA", Nothing}, printer.cPage(1).Etiqu(0, 0).LStr)
            Assert.Equal("Clara Berger", printer.cPage(2).Etiqu(0, 0).LStr(0))
        End Using
    End Sub

    <Fact>
    Public Sub RowsFromTheFirstFillColumnByColumnAndRunOnToBlankLabels()
        Dim table As New DataTable()
        table.Columns.Add("Name")
        ' Thirty-one rows against thirty labels a page on c5160 force a second page that holds
        ' only Row30.
        For row As Integer = 0 To 30
            table.Rows.Add("Row" & row)
        Next
        ' A null cell must map to an empty string.
        table.Rows(2)("Name") = DBNull.Value
        Dim printer As New LabelPrinter()
        printer.LabelCode = LabelPrinter.enumLabelCodes.c5160
        printer.UseData(table)
        printer.mapDocument()
        Assert.Equal(2, printer.TotalPages)
        Assert.Equal("Row0", printer.cPage(1).Etiqu(0, 0).LStr(0))
        Assert.Equal("Row1", printer.cPage(1).Etiqu(1, 0).LStr(0))
        Assert.Equal("", printer.cPage(1).Etiqu(2, 0).LStr(0))
        ' Row10 sits at Etiqu(0, 1), so the first index runs down a column of ten and filling goes
        ' down before across.
        Assert.Equal("Row10", printer.cPage(1).Etiqu(0, 1).LStr(0))
        Assert.Equal("Row30", printer.cPage(2).Etiqu(0, 0).LStr(0))
        ' Labels past the last row still exist, blank, with their line top at zero.
        Assert.Equal("", printer.cPage(2).Etiqu(1, 0).LStr(0))
        Assert.Equal(0, printer.cPage(2).Etiqu(1, 0).LStrPosTop(0))
    End Sub

End Class
