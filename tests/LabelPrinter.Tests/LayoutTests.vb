''' <summary>
''' Exercises mapDocument's layout on array data: where records land, label positions from each
''' code's margins and pitch, the messages that stop PrintLabels, and whether a custom geometry
''' outlives a change of label code.
''' </summary>
Public Class LayoutTests

    <Fact>
    Public Sub ArraysSkipElementZero()
        Dim printer As LabelPrinter = ArrayPrinter(30)
        printer.mapDocument()
        Assert.Equal(1, printer.TotalPages)
        ' Record 1 is the first one placed, so element zero never reaches a label. Thirty records
        ' fill the ten-by-three grid exactly, ending at Etiqu(9, 2).
        Assert.Equal({"Name1", "Street1", Nothing}, printer.cPage(1).Etiqu(0, 0).LStr)
        Assert.Equal("Name30", printer.cPage(1).Etiqu(9, 2).LStr(0))
    End Sub

    <Fact>
    Public Sub LabelsStepByThePitchWithEveryGapBeforeThem()
        Dim printer As LabelPrinter = ArrayPrinter(30)
        printer.mapDocument()
        ' Positions are in hundredths of an inch: the third column starts at the 0.19 margin plus
        ' two 2.75 pitches, which is 569.
        Assert.Equal(0.19 + 2 * 2.75, printer.cPage(1).Etiqu(0, 2).LStrPosLeft(0) / 100, 4)
        printer.LabelCode = LabelPrinter.enumLabelCodes.c5066
        printer.mapDocument()
        ' The same rule applies down a column: the third row of c5066 sits at 0.66 plus two 0.67
        ' pitches.
        Assert.Equal(0.66 + 2 * 0.67, printer.cPage(1).Etiqu(2, 0).LStrPosTop(0) / 100, 4)
    End Sub

    <Theory>
    <InlineData("table", "There is no records in your DataTable.")>
    <InlineData("table", "There is no records in your DataTable.", True)>
    <InlineData("array", "There is no records in your arrays.")>
    <InlineData("code", "You did not specify a label code !")>
    Public Sub PrintingStopsAtMapDocumentsMessage(fault As String, message As String, Optional mappedBefore As Boolean = False)
        ' Five records keep the arrays non-empty unless the array case is the one under test.
        Dim printer As LabelPrinter = ArrayPrinter(If(fault = "array", 0, 5))
        If mappedBefore Then printer.mapDocument()
        If fault = "table" Then
            Dim table As New DataTable()
            table.Columns.Add("Name")
            printer.UseData(table)
        End If
        ' The value -1 matches no label code.
        If fault = "code" Then printer.LabelCode = CType(-1, LabelPrinter.enumLabelCodes)
        printer.ShowPrintDialog = True
        Using answers As New ModalAnswers()
            printer.PrintLabels(False)
            Assert.Equal({"frmPubNET", message}, answers.Seen)
        End Using
        ' cPage ends as Nothing even after an earlier successful mapDocument, so a failed map
        ' leaves no old pages behind.
        Assert.Null(printer.cPage)
    End Sub

    <Fact>
    Public Sub TheCustomGeometryStaysWithTheInstance()
        Dim printer As LabelPrinter = ArrayPrinter(70)
        Using answers As New ModalAnswers()
            printer.PrintLabels(1.17, 0.75, 2.17, 3.5, 2.17, 3.5, 2, 4, True)
        End Using
        ClosePreviews()
        printer.LabelCode = LabelPrinter.enumLabelCodes.c5160
        printer.mapDocument()
        Assert.Equal(2, printer.NumberAcross)
        Assert.Equal(4, printer.NumberDown)
        ' The two-by-four geometry survives the new code: 70 records at 8 a page need 9 pages, and
        ' the last page holds 6.
        Assert.Equal(9, printer.TotalPages)
    End Sub

End Class
