Option Strict On
Option Explicit On 
Imports JaldaVex
Imports JaldaVex.LabelPrinter

'This sample project is designed to show how to print labels using Data Arrays.

Public Class frmClient

    'OleDb Stuff
    Dim oOleDbConnection As OleDb.OleDbConnection
    ''' <summary>
    ''' The grid and the DataTable print button both use this one table, so the labels show what the
    ''' grid shows.
    ''' </summary>
    Dim dTable As DataTable

    'Data arrays
    Dim FirstName() As String
    Dim LastName() As String
    Dim FullName() As String
    Dim NoStreet() As String
    Dim City() As String
    Dim PostalCode() As String

    'Other sample...
    Dim cnn As OleDb.OleDbConnection
    Dim cmd As OleDb.OleDbCommand
    Dim da As OleDb.OleDbDataAdapter
    Dim ds As DataSet
    Dim dr As DataRow
    ''' <summary>
    ''' Shared loop counter used by clientLoadArrays.
    ''' </summary>
    Dim I As Integer


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmClient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The arrays are filled before the table is loaded, so the array buttons still work when
        ' the database file cannot be read.
        clientLoadArrays()

        dTable = CreateDataTable()
        Me.DataGrid1.DataSource = dTable

    End Sub


    Private Sub btnDataTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataTable.Click
        ' Each click creates a fresh instance, so fonts and alignments added in one handler never
        ' carry into another. End With does not dispose it, hence the explicit Dispose call.
        With New JaldaVex.LabelPrinter
            .UseData(dTable)
            ' StartupPath has no trailing separator, so one is added here.
            .PreviewIconPath = Application.StartupPath & "\scml3.ico"
            .PreviewText = "Your caption text"
            .ZoomStartUp = LabelPrinter.clsEnumZoom._100percent
            .ShowPrintDialog = True
            .ShowPreviewGrid = True

            .PreviewBackColor = Color.DarkBlue
            .PageCounterBackColor = Color.LightBlue

            .LabelFont = New Font("Tahoma", 10)

            .AdjustStringPositionTop = 0.05
            .AdjustStringPositionLeft = 0.1
            .LineSpacing = 0.05

            .PrintGrid = False

            .LabelCode = LabelPrinter.enumLabelCodes.c5160

            .PrintLabels(True)
            .Dispose()
        End With
    End Sub

    Private Sub btnArrays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArrays.Click
        With New JaldaVex.LabelPrinter
            .PreviewBackColor = Color.DarkCyan
            .PageCounterBackColor = Color.LightGreen
            .PreviewIconPath = Application.StartupPath & "\scml3.ico"
            .PreviewText = "   This is your preview text"
            .ShowPreviewGrid = True

            'Here you can adjust the position of the printing elements, if you need to.
            .AdjustStringPositionTop = 0.05
            .AdjustStringPositionLeft = 0.1
            .LineSpacing = 0.05

            'Using different fonts: one for the 1st line, others for the following lines. If you want 
            'to change the font for a specific line you only need to add extra line(s).
            .LabelFont = New Font("Tahoma", 10)
            Dim objFont As New Font("Tahoma", 12, FontStyle.Bold)
            .AddFontForLine(objFont)

            Dim objFont2 As New Font("Arial", 10)
            .AddFontForLine(objFont2)


            'Zoom actually works with the preview image
            .ZoomStartUp = LabelPrinter.clsEnumZoom._12pt5percent

            'show the grid...
            .PrintGrid = True

            .LabelCode = LabelPrinter.enumLabelCodes.c5160

            '.UseData provides the data that the class will use...
            .UseData(FullName, NoStreet, City, PostalCode)

            .ShowPrintDialog = True

            .PrintLabels(True)

            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' With 2 labels per row and 4 per column, the custom layout holds 8 labels on each sheet.
    ''' </summary>
    Private Sub btnCustomLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomLabel.Click
        With New JaldaVex.LabelPrinter
            .PreviewBackColor = Color.DarkCyan
            .PageCounterBackColor = Color.LightGreen
            .PreviewIconPath = Application.StartupPath & "\scml3.ico"
            .PreviewText = "   This is your preview text"
            .ShowPreviewGrid = True

            .AdjustStringPositionLeft = 0.05
            .LineSpacing = 0.25

            .LabelFont = New Font("Tahoma", 10)

            'Using different fonts for different lines... Only added two extra lines, since we have just three text lines in the label 
            'LINE 2 = FONT 2
            'LINE 3 = FONT 3
            Dim objFont2 As New Font("Times New Roman", 12, FontStyle.Bold)
            .AddFontForLine(objFont2)

            Dim objFont3 As New Font("Arial", 12, FontStyle.Regular Or FontStyle.Italic)
            .AddFontForLine(objFont3)
            'End of using different fonts for different lines...


            'Add two new lines with alignment 1: centered.
            'LINE 2 = alignment 1
            'LINE 3 = Alignment 1
            .AddLineAlignment(StringAlignment.Center)
            .AddLineAlignment(StringAlignment.Center)

            'Zoom actually works with the preview image
            .ZoomStartUp = LabelPrinter.clsEnumZoom._75percent

            'show the grid...
            .PrintGrid = True

            ' Refills the arrays before UseData. The result matches what Form_Load already built.
            clientLoadArrays()
            .UseData(FullName, NoStreet, City, PostalCode)

            ' No dialog, so the custom layout goes to the default printer.
            .ShowPrintDialog = False

            'Will print according to: "1.17,0.75,2.17,3.50,2.17,3.50,2,4". 
            'Here's the meaning: 
            ' "1.17": VERTICAL SPACE between labels, measured in INCHES
            ' "0.75": BOTH HORIZONTAL MARGINS, measured in tenths (.1) of an INCH
            ' "2.17": HEIGHT of the label, measured in INCHES
            ' "3.50": WIDTH of the label, measured in INCHES
            ' "2.17": VERTICAL SPACE between the edge of the form and the first label, measured in INCHES
            ' "3.50": HORIZONTAL SPACE between the edge of the form and the first label, measured in INCHES
            ' "2": NUMBER OF LABELS PER ROW
            ' "4": NUMBER OF LABELS PER COLUMN
            .PrintLabels(1.17, 0.75, 2.17, 3.5, 2.17, 3.5, 2, 4, True)

            .Dispose()

        End With

    End Sub

    Private Sub btnPrintWithDialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintWithDialog.Click
        With New JaldaVex.LabelPrinter

            'Here you can adjust the position of the printing elements, if you need to.
            .AdjustStringPositionTop = 0.05
            .AdjustStringPositionLeft = 0.1
            .LineSpacing = 0.05

            'Using two different fonts: one for the 1st line, one for all the other lines. If you want 
            'to change the font for a specific line you only need to add extra line(s).
            .LabelFont = New Font("Tahoma", 10)
            Dim objFont As New Font("Times New Roman", 14, FontStyle.Bold)
            .AddFontForLine(objFont)

            'show the grid...
            .PrintGrid = True

            .LabelCode = LabelPrinter.enumLabelCodes.c5160

            '.UseData provides the data that the class will use...
            .UseData(FullName, NoStreet, City, PostalCode)


            'WITH PRINT DIALOG...
            .ShowPrintDialog = True
            ' PrintLabels(False) prints without a preview, which is what the button caption says.
            .PrintLabels(False)


            .Dispose()
        End With
    End Sub

    Private Sub btnPrintWithoutDialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintWithoutDialog.Click
        With New JaldaVex.LabelPrinter

            'Here you can adjust the position of the printing elements, if you need to.
            .AdjustStringPositionTop = 0.05
            .AdjustStringPositionLeft = 0.1
            .LineSpacing = 0.05

            'Using two different fonts: one for the 1st line, one for all the other lines. If you want 
            'to change the font for a specific line you only need to add extra line(s).
            .LabelFont = New Font("Tahoma", 10)
            Dim objFont As New Font("Times New Roman", 14, FontStyle.Bold)
            .AddFontForLine(objFont)

            'show the grid...
            .PrintGrid = True

            ' This is the same setup as btnPrintWithDialog_Click except for the Dymo label code and
            ' the missing print dialog.
            .LabelCode = LabelPrinter.enumLabelCodes.cDymo_Address_Label

            '.UseData provides the data that the class will use...
            .UseData(FullName, NoStreet, City, PostalCode)


            'WITHOUT PRINT DIALOG...
            .ShowPrintDialog = False
            .PrintLabels(False)


            .Dispose()
        End With
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Help.ShowHelp(Me, "HELP_SCMLLabelPrinterNET.chm")
    End Sub

    ''' <summary>
    ''' Fills indexes 1 to 70 only, so each array ends up with 71 elements and index 0 stays
    ''' Nothing. A second call rewrites the same values and does not grow the arrays.
    ''' </summary>
    Private Sub clientLoadArrays()
        'This is just for the arrays sample
        'I created 70 items for each array just to show that it always prints the entire page...

        For I = 1 To 70
            ' ReDim Preserve keeps the earlier entries while the upper bound rises by one on each
            ' pass.
            ReDim Preserve FirstName(I)
            FirstName(I) = "FirstName" & CStr(I)
            ReDim Preserve LastName(I)
            LastName(I) = "LastName" & CStr(I)
            ReDim Preserve FullName(I)
            ' FullName is built from the entries just written, so FirstName and LastName must be
            ' filled first within each pass.
            FullName(I) = FirstName(I) & Space(1) & LastName(I)

            ReDim Preserve NoStreet(I)
            NoStreet(I) = "NoStreet" & CStr(I)
            ReDim Preserve City(I)
            City(I) = "City" & CStr(I)
            ReDim Preserve PostalCode(I)
            PostalCode(I) = "PostalCode" & CStr(I)
        Next

    End Sub

    Public Function CreateDataTable() As DataTable

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim dSet As DataSet
        Dim dAdapter As OleDb.OleDbDataAdapter
        Dim strSQL As String
        Dim strConnection As String

        Dim CurrentPath As String = App_Path()
        ' BaseDirectory ends with a path separator, so the file name is appended directly.
        Dim SCMLtestDB As String = CurrentPath & "SCMLtestDB.mdb"

        ' The Jet 4.0 OLE DB provider is only available to 32-bit processes.
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;"
        strConnection = strConnection & "Data Source=" & SCMLtestDB & ";"
        strConnection = strConnection & "User ID=Admin;"
        strConnection = strConnection & "Password=;"

        'Creates the SQL string and opens the connection.
        strSQL = "SELECT [Contact Name],[Address],[City],[Postal Code],[Country] FROM AddressTable"
        dSet = New DataSet
        dAdapter = New OleDb.OleDbDataAdapter(strSQL, strConnection)


        'Fills the DataSet variable, to then return one datatable 
        Try
            dAdapter.Fill(dSet, "AddressTable")
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
        Return dSet.Tables("AddressTable")

    End Function

    Function App_Path() As String
        Return System.AppDomain.CurrentDomain.BaseDirectory()
    End Function

End Class
