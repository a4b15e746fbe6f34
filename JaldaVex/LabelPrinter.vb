Option Explicit On 
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Data

''' <summary>
''' Lays out label text in a grid of pages and prints it through one PrintDocument. Data comes from
''' UseData, per-line fonts and alignments from the Add methods, and geometry from LabelCode or the
''' custom PrintLabels overload. mapDocument builds cPage, and the PrintPage handler draws one cPage
''' entry per page.
''' </summary>
Public Class LabelPrinter
    Implements IDisposable

    ''' <summary>
    ''' Raw GDI device query used by GetHardMargins to read a printer's physical offsets and
    ''' printable size.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("gdi32.dll", _
    EntryPoint:="GetDeviceCaps", SetLastError:=True, _
    CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, CallingConvention:= _
    System.Runtime.InteropServices.CallingConvention.StdCall)> _
    Friend Shared Function GetDeviceCaps(ByVal hDc As IntPtr, ByVal funct As Integer) As Integer
    End Function

    ''' <summary>
    ''' GDI GetDeviceCaps indices: physical offsets are in device pixels, resolutions in pixels,
    ''' sizes in millimetres.
    ''' </summary>
    Private Const PHYSICALOFFSETX As Integer = 112
    Private Const PHYSICALOFFSETY As Integer = 113
    Private Const HORZRES As Integer = 8
    Private Const VERTRES As Integer = 10
    Private Const HORZSIZE As Integer = 4
    Private Const VERTSIZE As Integer = 6

    ''' <summary>
    ''' Every member needs a matching Case in verifCodeEtiqu. A member without one makes mapDocument
    ''' stop with "You did not specify a label code !".
    ''' </summary>
    Public Enum enumLabelCodes
        c2160
        c2162
        c2163
        c2180
        c2181
        c2186
        c2660
        c2662
        c2663
        c5066
        c5095
        c5096
        c5097
        c5160
        c5161
        c5162
        c5163
        c5164
        c5165
        c5167
        c5196
        c5197
        c5198
        c5199F
        c5199S
        c5260
        c5261
        c5262
        c5263
        c5264
        c5266
        c5267
        c5305
        c5309
        c5315
        c5361
        c5362
        c5364
        c5366
        c5371
        c5372
        c5376
        c5377
        c5383
        c5384
        c5385
        c5386
        c5388
        c5389
        c5395
        c5660
        c5661
        c5662
        c5663
        c5664
        c5667
        c5766
        c5836_divider
        c5836_portfolio
        c5837_divider
        c5837_portfolio
        c5838_divider
        c5838_portfolio
        c5839_portfolio
        c5840_portfolio
        c5841_portfolio
        c5843
        c5844
        c5845_address
        c5845_note_card
        c5848_divider
        c5848_portfolio
        c5849_divider
        c5849_portfolio
        c5855_divider
        c5855_portfolio
        c5866
        c5883
        c5895
        c5896
        c5897
        c5920
        c5922
        c5923
        c5927
        c5930
        c5932
        c5960
        c5961
        c5962
        c5963
        c5966
        c5970
        c5971
        c5972
        c5979
        c5980
        c6460
        c6464
        c6466
        c6490
        c8160
        c8161
        c8162
        c8163
        c8164
        c8165
        c8166
        c8167
        c8196
        c8366
        c8371
        c8372
        c8376
        c8377
        c8460
        c8462
        c8463
        c8660
        c8662
        c8663
        c8667
        c8920
        c8922
        c8923
        c8927
        c8930
        c8932
        c12_294
        c12_295
        c12_296
        c12_297
        cHidden_Tab_3
        cHidden_Tab_5
        cHidden_Tab_8
        cHidden_Tab_10
        cIndex_Maker_3
        cIndex_Maker_5
        cIndex_Maker_8
        cProtection_Tab_8
        cReady_Index_5
        cReady_Index_8
        cReady_Index_10
        cReady_Index_12
        cReady_Index_15
        cReady_Index_Spine_1
        cReady_Index_Spine_1_1_2
        cReady_Index_Spine_2
        cReady_Index_Spine_3
        cSelf_Adhesive_Tab_1
        cSelf_Adhesive_Tab_1_1_2
        cSelf_Adhesive_Tab_2
        cTitleFrames_Spine_1
        cTitleFrames_Spine_1_1_2
        cWorkSaver_5
        cWorkSaver_8
        cWorkSaver_Inserts_1_3_Cut
        cWorkSaver_Inserts_1_5_Cut
        cDymo_Address_Label
    End Enum

    ''' <summary>
    ''' Zoom percentages by value. _Auto is 1 so it cannot collide with a real percentage.
    ''' </summary>
    Public Enum clsEnumZoom
        _Auto = 1
        _500percent = 500
        _200percent = 200
        _150percent = 150
        _100percent = 100
        _75percent = 75
        _50percent = 50
        _25percent = 25
        _10percent = 10
        _12pt5percent = 12
    End Enum

    ''' <summary>
    ''' Only the nine-argument PrintLabels sets this, and nothing shown clears it. After one custom
    ''' print, verifCodeEtiqu keeps the custom geometry for the rest of the instance's life.
    ''' </summary>
    Private CustomMode As Boolean = False

    Friend Enum enumLicenseMode
        demo
        licensed
    End Enum
    Friend LicenseMode As enumLicenseMode

    ' CONSTANTES

    Friend Enum Orient
        Portrait = 1
        Landscape = 2
    End Enum
    Friend Enum eMode
        modePrintLabels
        modeFlexGrid
        modeListview
        modeRTFprint
        modeMailMerge
        modeDataGridPrint
        modeDBGridPrint
    End Enum
    Friend Enum ePrintMode
        ''' <summary>
        ''' These values are only compared for equality. They are markers, not percentages.
        ''' </summary>
        modePrinter = 50
        modePreview = 10
    End Enum
    Friend Enum enumDataMode
        Array_Mode
        DataTable_Mode
    End Enum
    ''' <summary>
    ''' Array mode data: one entry per label line, each entry an indexable list of records read as
    ''' LabelArrays(line)(record).
    ''' </summary>
    Friend LabelArrays As ArrayList
    ''' <summary>
    ''' FontArray and FontSizeArray are parallel and indexed by label line. FontSizeArray holds each
    ''' font's height in inches (points / 72), which mapDocument uses to step lines down.
    ''' </summary>
    Friend FontArray As ArrayList
    Friend FontSizeArray As ArrayList
    ''' <summary>
    ''' Indexed by label line and cast to StringAlignment when drawing.
    ''' </summary>
    Friend LineAlignmentArray As ArrayList
    Friend testArray As ArrayList
    Friend cGrisPale As Boolean
    ''' <summary>
    ''' Filled by mapDocument. Index 0 is left empty and pages are 1..TotalPages.
    ''' </summary>
    Friend cPage() As structPage
    ''' <summary>
    ''' Etiqu is indexed (row, column) within one sheet.
    ''' </summary>
    Friend Structure structPage
        '... lignes Height du tableau
        Friend Lines() As Integer
        '... colonnes largeur du tableau 
        Friend Cols() As Integer
        'structure BT(iL,iC)
        Friend Etiqu(,) As structLstr
    End Structure
    ''' <summary>
    ''' Per-label parallel arrays indexed by line number. Positions are in hundredths of an inch.
    ''' </summary>
    Friend Structure structLstr
        Friend LStr() As String
        Friend LStrFont() As Font
        Friend LStrPosLeft() As Single
        Friend LStrPosTop() As Single
        Friend HauteurCaracPouces() As Single
        Friend test As Integer
    End Structure
    ''' <summary>
    ''' Sheet geometry in inches, set by verifCodeEtiqu or the custom PrintLabels overload.
    ''' </summary>
    Friend TopMargin As Double
    Friend SideMargin As Double
    Friend RightMargin As Double
    Friend BottomMargin As Double
    ''' <summary>
    ''' Multiplier from inches to hundredths of an inch. DisplayGRID sets it to 100 in both print
    ''' modes.
    ''' </summary>
    Friend tmpFacteur As Single ' facteur pour centimetres / pouces
    ''' <summary>
    ''' cRight and cBottom first hold sizes and then absolute edges inside DisplayGRID.
    ''' </summary>
    Friend GridRect As cRect
    Public Structure cRect
        Public cTop As Single
        Public cLeft As Single
        Public cRight As Single
        Public cBottom As Single
    End Structure
    Private Structure mRect
        Public mTop As Single
        Public mLeft As Single
        Public mRight As Single
        Public mBottom As Single
    End Structure
    Friend MargeHaut As Single
    Friend MargeGauche As Single
    Friend nbHorPitch As Integer ' Nombre de vides dans sens horizontal
    Friend LargeurPitch As Single ' Taille d'un vide dans sens horizontal
    Friend HauteurPitch As Single ' Taille d'un vide dans sens vertical
    Friend nbVertPitch As Integer ' Nombre de vides dans sens vertical
    Friend LargeurTotale As Single ' Largeur de la page
    Friend HauteurTotale As Single ' Hauteur de la page
    Friend resteLabels As Integer ' nb de lignes non traitees
    Friend nbLignesHorizontales As Integer
    Friend nbLignesVerticales As Integer
    Friend VertPitch As Double
    Friend HorPitch As Double
    Friend LHeight As Double
    Friend LWidth As Double
    Friend NumberAcross As Integer
    Friend NumberDown As Integer
    Friend nbLignesVer As Integer
    Friend nbLignesHor As Integer
    Friend nbPasHor As Integer
    Friend nbPasVer As Integer

    Friend separe As Boolean
    Friend Varvides As Integer
    Friend HauteurCaracPouces As Double

    Friend nblignesmaxEtiqu As Integer
    Friend TotalNumberOfRecords As Integer
    Friend ligne1 As Single
    Friend col1 As Single
    Friend nbEtiquPage As Integer
    Friend nbCol As Integer
    Friend nbPages As Integer
    Friend TotListe As Long
    Friend debutTextegauche As Single
    Friend margeTexte As Single
    Friend debutTexteHaut As Single
    Friend ajustHaut As Single
    Friend sautLigne As Single
    Friend sautEtiqu As Single
    Friend sautCol As Single
    Friend compteCol As Integer
    Friend sautPage As Integer
    Friend nouvellePage As Boolean
    Friend nbLignesParEtiquette As Integer
    Friend TotalPages As Integer = 1
    Friend PageNo As Integer
    Friend iPages As Integer

    Friend cObjDataTable As DataTable
    Friend Ajout As Integer
    Friend varLbound As Long
    Friend varUbound As Long
    Friend selectedPage As Long
    Friend PrintersList() As String ' list of installed printers
    Friend varPrintFrom As Integer
    Friend varPrintTo As Integer
    Friend varNumCopies As Integer


    ' variables de positionnement
    Friend gTopMargin As Single
    Friend gSideMargin As Single
    Friend gVertPitch As Single
    Friend gHorPitch As Single
    Friend gLHeight As Single
    Friend gLWidth As Single
    Friend mesureF As SizeF
    Friend padX As String = "##"
    Friend cDataMODE As enumDataMode
    Friend printMode As ePrintMode
    Friend PageIndex, ItemIndex, ColumnIndex, SpareCounter, TempCounter As Integer
    Friend testWidth As Single
    Friend testHeight As Single
    Friend StrSize As SizeF

    Friend CurrentPage As Integer

    ''' <summary>
    ''' One document per instance. The constructor attaches the PrintPage handler, so preview and
    ''' printing both render through it.
    ''' </summary>
    Friend melretraPrintDocument As New PrintDocument


    '##################################################################
    ' GERER LES PROPRIETES
    Private m_Orientation As Orient
    Private m_PageCounterBackColor As Color


    Private m_PreviewText As String
  
    Private m_PreviewBackColor As Color
    Private m_PreviewIconPath As String
    Private m_ButtonCloseText As String
    Private m_AdjustStringPositionTop As Single
    Private m_AdjustStringPositionLeft As Single
    Private m_LineSpacing As Single
    Private m_ShowNonPrintableGridLines As Boolean

    Private m_PageNumberLabelPAGEword As String
    Private m_PageNumberLabelOFword As String

    Private m_ZoomStartUp As clsEnumZoom
    Private m_ShowPrintDialog As Boolean
    Private m_LabelCode As enumLabelCodes
    Private m_ShowPreviewGrid As Boolean
    Private m_PrintGrid As Boolean = False
    Private m_LabelFont As Font
    Private m_dataMODE As enumDataMode


    ''' <summary>
    ''' Builds the page structure, then either opens the preview or prints. The geometry and data
    ''' must be set beforehand through LabelCode or the custom overload, and through UseData.
    ''' </summary>
    Public Sub PrintLabels(ByVal WithPreview As Boolean)
        '##########################################
        LicenseMode = enumLicenseMode.demo
        ' LicenseMode is assigned demo on the line above, so the frmPubNET dialog is always shown
        ' modally before any layout or printing.
        Select Case LicenseMode
            Case enumLicenseMode.demo
                Dim frmDemo As New frmPubNET
                frmDemo.ShowDialog()
            Case enumLicenseMode.licensed
                ' do nothing but print
        End Select
        '##########################################
        ' Pages from an earlier call are dropped first, so a call with no record prints none of them.
        cPage = Nothing
        mapDocument()
        ' mapDocument has already said why when it stopped before building any page.
        If cPage Is Nothing Then Return

        If WithPreview = True Then
            printMode = ePrintMode.modePreview
        End If

        If WithPreview = False Then
            printMode = ePrintMode.modePrinter
        End If

        If WithPreview = True Then
            ' ButtonCloseText is private and only defaulted here, so once set it keeps "CLOSE" for
            ' later calls on the same instance.
            If ButtonCloseText = "" Then
                ButtonCloseText = "CLOSE"
            End If
            'Our preview dialog form, created only to preview and handed this instance
            Dim extendedPreview As New ExtendedPrintPreviewDialog
            extendedPreview.utiliseUC(Me)
            With extendedPreview
                'setting up the preview dialog
                'to show our document.  All the 
                ' Print event stuff that actually 
                'renders the document happens 
                'automatically in the background
                'as the .show() command invokes it...
                .Document = melretraPrintDocument
                .WindowState = FormWindowState.Maximized
                .MinimizeBox = True
                'causes our dialog to appear on top of all other windows...
                .TopMost = True
                ' Show is non-modal, so PrintLabels returns while the preview is still rendering.
                ' The PrintPage handler reads this instance's fields when the preview asks for
                ' pages, not at this point.
                .Show()
            End With
        End If

        If WithPreview = False Then

            If ShowPrintDialog = True Then
                ' dialog box is shown and user clicked OK, so print it out
                Dim dlg As PrintDialog = New PrintDialog
                dlg.Document = melretraPrintDocument
                dlg.AllowPrintToFile = False
                ' AllowSomePages enables the From and To page fields that are read back after the
                ' dialog closes.
                dlg.AllowSomePages = True

                dlg.PrinterSettings.FromPage = 1
                ' cPage's upper bound equals TotalPages because mapDocument dimensions it
                ' 0..TotalPages, so the dialog offers pages 1 through the last page.
                dlg.PrinterSettings.ToPage = cPage.GetUpperBound(0)
                dlg.PrinterSettings.PrintRange = PrintRange.SomePages

                Dim result As DialogResult = dlg.ShowDialog

                ' The range is copied back whether the user pressed OK or Cancel, so varPrintFrom
                ' and varPrintTo change even when nothing is printed.
                varPrintFrom = dlg.PrinterSettings.FromPage
                varPrintTo = dlg.PrinterSettings.ToPage

                If result = DialogResult.OK Then
                    printMode = ePrintMode.modePrinter
                    ' The PrintPage handler adds 1 before drawing. Setting From - 1 here makes the
                    ' first drawn page the dialog's From page: From = 3 gives CurrentPage 2, and
                    ' page 3 is printed first.
                    CurrentPage = varPrintFrom - 1
                    dlg.Document.Print()
                End If
            End If

            ' Without the dialog, printing starts from whatever CurrentPage holds: 0 after
            ' construction or after a completed job. It ends at varPrintTo, which mapDocument set
            ' to TotalPages.
            If ShowPrintDialog = False Then
                printMode = ePrintMode.modePrinter
                melretraPrintDocument.Print()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Custom sheet layout, all values in inches. A pitch is the distance from the start of one
    ''' label to the start of the next, and the gap is the pitch minus the label size, floored at 0.
    ''' This sets CustomMode permanently for the instance, so later calls ignore LabelCode.
    ''' </summary>
    Public Sub PrintLabels(ByVal _TopMargin As Double, ByVal _SideMargin As Double, ByVal _VertPitch As Double, ByVal _HorPitch As Double, ByVal _LHeight As Double, ByVal _LWidth As Double, ByVal _NumberAcross As Integer, ByVal _NumberDown As Integer, ByVal WithPreview As Boolean)
        Me.CustomMode = True
        TopMargin = _TopMargin
        SideMargin = _SideMargin
        VertPitch = _VertPitch
        HorPitch = _HorPitch
        LHeight = _LHeight
        LWidth = _LWidth
        NumberAcross = _NumberAcross
        NumberDown = _NumberDown
        PrintLabels(WithPreview)

    End Sub

    ''' <summary>
    ''' Runs once per printed or previewed page. CurrentPage is incremented before drawing, so it
    ''' must hold the page before the first one wanted. HasMorePages stays True until CurrentPage
    ''' reaches varPrintTo. On that page it is set False and CurrentPage returns to 0, so the next
    ''' Print or preview render starts from page 1.
    ''' </summary>
    Private Sub melretraPrintDocument_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim sMessage As String

        ' With the dialog enabled, the preview draws the grid whenever ShowPreviewGrid is set. The
        ' printer also needs PrintGrid.
        If ShowPrintDialog = True Then
            Try
                CurrentPage += 1
                ' If CurrentPage is already past varPrintTo, neither case matches. Nothing is
                ' drawn and HasMorePages keeps its default False, which ends the job.
                Select Case CurrentPage
                    Case Is < varPrintTo
                        If m_ShowPreviewGrid = True Then
                            If printMode = ePrintMode.modePreview Then DisplayGRID(CurrentPage, e)
                            If printMode = ePrintMode.modePrinter Then
                                If PrintGrid = True Then DisplayGRID(CurrentPage, e)
                            End If
                        End If
                        DisplayPAGE(CurrentPage, e)
                        e.HasMorePages = True
                        sMessage = " Current Page To"
                    Case varPrintTo
                        If m_ShowPreviewGrid = True Then
                            If printMode = ePrintMode.modePreview Then DisplayGRID(CurrentPage, e)
                            If printMode = ePrintMode.modePrinter Then
                                If PrintGrid = True Then DisplayGRID(CurrentPage, e)
                            End If
                        End If
                        DisplayPAGE(CurrentPage, e)
                        e.HasMorePages = False
                        CurrentPage = 0
                        sMessage = " Current Page To"
                End Select
            Catch ex As Exception
                MsgBox("An error occurred while printing Page." & sMessage)
            End Try
        End If

        ' Same page counting as the dialog branch. varPrintTo is TotalPages unless the dialog
        ' changed it.
        If ShowPrintDialog = False Then
            Try
                CurrentPage += 1
                Select Case CurrentPage
                    Case Is < varPrintTo
                        If PrintGrid = True Then DisplayGRID(CurrentPage, e)
                        DisplayPAGE(CurrentPage, e)
                        e.HasMorePages = True
                        sMessage = " Current Page To"
                    Case varPrintTo
                        If PrintGrid = True Then DisplayGRID(CurrentPage, e)
                        DisplayPAGE(CurrentPage, e)
                        e.HasMorePages = False
                        CurrentPage = 0
                        sMessage = " Current Page To"
                End Select
            Catch ex As Exception
                MsgBox("An error occurred while printing Page." & sMessage)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Draws the text stored in cPage(argPageNo). Positions were already converted to hundredths of
    ''' an inch by mapDocument. Every loop stops one short of the array upper bound because
    ''' mapDocument dimensions each array one slot larger than the rows, columns and lines it fills.
    ''' </summary>
    Friend Sub DisplayPAGE(ByVal argPageNo As Integer, ByVal e As PrintPageEventArgs)
        Dim stringalign As StringAlignment
        Dim iL, iC, iLine As Integer
        Dim tmpFont As Font
        Dim sText As String
        Dim posLeft, posTop As Single

        For iC = 0 To cPage(argPageNo).Etiqu.GetUpperBound(1) - 1
            For iL = 0 To cPage(argPageNo).Etiqu.GetUpperBound(0) - 1
                For iLine = 0 To cPage(argPageNo).Etiqu(iL, iC).LStr.GetUpperBound(0) - 1
                    sText = cPage(argPageNo).Etiqu(iL, iC).LStr(iLine)
                    posLeft = cPage(argPageNo).Etiqu(iL, iC).LStrPosLeft(iLine)
                    posTop = cPage(argPageNo).Etiqu(iL, iC).LStrPosTop(iLine)
                    ' The font comes from label (0,0) of the page for this line number.
                    ' mapDocument stores FontArray(iLine) in every label, so all labels on a page
                    ' carry the same font for a given line.
                    tmpFont = New Font(cPage(argPageNo).Etiqu(0, 0).LStrFont(iLine).Name, cPage(argPageNo).Etiqu(0, 0).LStrFont(iLine).Size, cPage(argPageNo).Etiqu(0, 0).LStrFont(iLine).Style)
                    ' 1.3888... is 100 / 72, so this gives the font height in hundredths of an
                    ' inch: a 10 point font gives 13.89. This overwrites the field that
                    ' AddFontForLine and mapDocument leave in inches (points / 72), so its unit
                    ' depends on which ran last.
                    HauteurCaracPouces = tmpFont.SizeInPoints * 1.3888888888888888
                    ' LineAlignmentArray needs at least one entry per label line. mapDocument pads
                    ' it with Near, so this index never runs past the list after a successful
                    ' mapDocument.
                    stringalign = CType(LineAlignmentArray(iLine), StringAlignment)
                    pText(sText, posLeft, posTop, tmpFont, e, Color.Black, stringalign)
                    tmpFont.Dispose()
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Draws one line of text in a box starting at (x, y), one line high and as wide as the label's
    ''' usable width. Units are hundredths of an inch.
    ''' </summary>
    Friend Sub pText(ByVal str As String, ByVal x As Single, ByVal y As Single, ByVal ArgFONT As Font, ByVal e As PrintPageEventArgs, ByVal coul As Color, Optional ByVal align As StringAlignment = StringAlignment.Near)
        Dim textWidth As Single
        Dim strFormat As New StringFormat
        Dim rectF As New RectangleF
        ' EllipsisCharacter trims text that does not fit the box and shows an ellipsis instead of
        ' spilling into the next label.
        strFormat.Trimming = StringTrimming.EllipsisCharacter
        strFormat.Alignment = align
        ' A printed box is given in points, 0.72 of a hundredth of an inch: libgdiplus places printed
        ' text in points whatever the page unit, and in points the text lands where the grid's
        ' hundredths of an inch put it on every host.
        Dim toUnit As Single = 1
        Dim pageUnit As GraphicsUnit = e.Graphics.PageUnit
        If Not melretraPrintDocument.PrintController.IsPreview Then
            e.Graphics.PageUnit = GraphicsUnit.Point
            toUnit = 0.72
        End If
        ' StrSize is a field used both as the layout area passed in and as the result, so its
        ' value carries over from the previous call.
        StrSize = e.Graphics.MeasureString(str, ArgFONT, StrSize, strFormat)
        ' The text box width is the label width minus the left adjustment minus the horizontal
        ' gap, in hundredths of an inch. Example: LWidth 2.63, adjustment 0.05 and gap 0.12 give
        ' 246. LargeurPitch is set only by DisplayGRID, so it holds the value from the last grid
        ' draw, or 0 if no grid has been drawn on this instance.
        textWidth = CSng((LWidth - AdjustStringPositionLeft - LargeurPitch) * 100)
        rectF.X = x * toUnit
        rectF.Y = y * toUnit
        rectF.Height = StrSize.Height
        rectF.Width = textWidth * toUnit
        Dim myBrush As New SolidBrush(coul)
        e.Graphics.DrawString(str, ArgFONT, myBrush, rectF, strFormat)
        myBrush.Dispose()
        strFormat.Dispose()
        e.Graphics.PageUnit = pageUnit
    End Sub

    ''' <summary>
    ''' When cGrisPale is set, the colour argument is ignored and the line is drawn light gray. The
    ''' pen is disposed after each line.
    ''' </summary>
    Friend Sub pLine(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, ByVal e As PrintPageEventArgs, ByVal coul As Color, Optional ByVal largeurTrait As Integer = -1)
        If cGrisPale = True Then coul = Color.LightGray
        Dim myPen As New Pen(coul)
        myPen.Width = largeurTrait
        e.Graphics.DrawLine(myPen, X1, Y1, X2, Y2)
        myPen.Dispose()
    End Sub

    ''' <summary>
    ''' Same gray override as pLine. Width and height are sizes, not a far corner.
    ''' </summary>
    Friend Sub pRectangle(ByVal X1 As Single, ByVal Y1 As Single, ByVal width As Single, ByVal height As Single, ByVal e As PrintPageEventArgs, ByVal coul As Color, Optional ByVal largeurTrait As Integer = -1)
        If cGrisPale = True Then coul = Color.LightGray
        Dim myPen As New Pen(coul)
        myPen.Width = largeurTrait
        e.Graphics.DrawRectangle(myPen, X1, Y1, width, height)
        myPen.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the label outlines in hundredths of an inch: an outer rectangle around the whole
    ''' block, one line at each inner label edge, and a second line at the far side of a gap when
    ''' the pitch exceeds the label size. It also sets MargeHaut, MargeGauche, LargeurPitch and
    ''' HauteurPitch, which pText reads afterwards.
    ''' </summary>
    Friend Sub DisplayGRID(ByVal argPageNo As Integer, ByVal e As PrintPageEventArgs)
        Dim posY, posY2, posX, posX2 As Single
        Try
            ' Both modes use a factor of 100, inches to hundredths of an inch. The Debug lines
            ' only write in builds with DEBUG defined.
            Select Case printMode
                Case ePrintMode.modePreview
                    tmpFacteur = 100
                Case ePrintMode.modePrinter
                    With melretraPrintDocument.DefaultPageSettings
                        Debug.WriteLine("Left margin " & .Margins.Left)
                        Debug.WriteLine("Top margin " & .Margins.Top)
                    End With
                    tmpFacteur = 100
            End Select

            MargeHaut = CSng(TopMargin)
            MargeGauche = CSng(SideMargin)
            LargeurPitch = CSng(HorPitch - LWidth)
            If LargeurPitch < 0 Then LargeurPitch = 0
            HauteurPitch = CSng(VertPitch - LHeight)
            If HauteurPitch < 0 Then HauteurPitch = 0
            nbHorPitch = NumberAcross - 1
            nbVertPitch = NumberDown - 1
            nbLignesHorizontales = NumberDown - 1
            nbLignesVerticales = NumberAcross - 1
            ' Block width example: 3 across, LWidth 2.63, gap 0.12 gives 3 x 2.63 + 2 x 0.12 =
            ' 8.13 inches.
            LargeurTotale = CSng(NumberAcross * LWidth + nbHorPitch * LargeurPitch)
            ' Block height example: 10 down, LHeight 1, no gap gives 10 inches.
            HauteurTotale = CSng(NumberDown * LHeight + nbVertPitch * HauteurPitch)

            GridRect.cTop = CSng(TopMargin * tmpFacteur)
            GridRect.cLeft = CSng(SideMargin * tmpFacteur)
            ' cRight and cBottom hold the width and height here because DrawRectangle takes a
            ' size, not a far corner.
            GridRect.cRight = LargeurTotale * tmpFacteur
            GridRect.cBottom = HauteurTotale * tmpFacteur
            pRectangle(GridRect.cLeft, GridRect.cTop, GridRect.cRight, GridRect.cBottom, e, Color.Black)

            ' vertical lines
            posX = CSng(GridRect.cLeft + LWidth * tmpFacteur)
            ' From here cBottom is the absolute bottom edge, the margin plus the block height, for
            ' the vertical lines.
            GridRect.cBottom = (MargeHaut + HauteurTotale) * tmpFacteur
            posX2 = CSng(LWidth * tmpFacteur + LargeurPitch * tmpFacteur)
            ' NumberAcross - 1 inner boundaries. With one label across the loop runs zero times
            ' and only the outer rectangle is drawn.
            For ColumnIndex = 1 To nbLignesVerticales
                pLine(posX, GridRect.cTop, posX, GridRect.cBottom, e, Color.Black)
                If LargeurPitch > 0 Then
                    posX2 = posX + LargeurPitch * tmpFacteur
                    pLine(posX2, GridRect.cTop, posX2, GridRect.cBottom, e, Color.Black)
                End If
                posX = CSng(posX + (LWidth + LargeurPitch) * tmpFacteur)
            Next

            ' horizontal lines
            posY = CSng(GridRect.cTop + LHeight * tmpFacteur)
            ' cRight becomes the absolute right edge for the horizontal lines.
            GridRect.cRight = (MargeGauche + LargeurTotale) * tmpFacteur
            posY2 = CSng(LHeight * tmpFacteur + HauteurPitch * tmpFacteur)
            ' NumberDown - 1 inner boundaries. A single row draws no horizontal lines.
            For ItemIndex = 1 To nbLignesHorizontales
                pLine(GridRect.cLeft, posY, GridRect.cRight, posY, e, Color.Black)
                If HauteurPitch > 0 Then
                    posY2 = posY + HauteurPitch * tmpFacteur
                    pLine(GridRect.cLeft, posY2, GridRect.cRight, posY2, e, Color.Black)
                End If
                posY = CSng(posY + (LHeight + HauteurPitch) * tmpFacteur)
            Next
        Catch ex As Exception
            MsgBox("An error occurred while printing Grid.")
        End Try
    End Sub

    Private Property ButtonCloseText() As String
        Get
            Return m_ButtonCloseText
        End Get
        Set(ByVal Value As String)
            m_ButtonCloseText = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter mirrors into cDataMODE, but the public UseData methods write cDataMODE directly.
    ''' cDataMODE is the value mapDocument reads.
    ''' </summary>
    Private Property dataMODE() As enumDataMode
        Get
            Return m_dataMODE
        End Get
        Set(ByVal Value As enumDataMode)
            m_dataMODE = Value
            cDataMODE = m_dataMODE
        End Set
    End Property

    ''' <summary>
    ''' Read only when mapDocument runs, not when assigned. It is ignored once the custom overload
    ''' has been used.
    ''' </summary>
    Public Property LabelCode() As enumLabelCodes
        Get
            Return m_LabelCode
        End Get
        Set(ByVal Value As enumLabelCodes)
            m_LabelCode = Value
        End Set
    End Property

    <DescriptionAttribute("Defines the caption of the preview form")> _
      Public Property PreviewText() As String
        Get
            Return m_PreviewText
        End Get
        Set(ByVal Value As String)
            m_PreviewText = Value
        End Set
    End Property

    Public Property PageNumberLabelPAGEword() As String
        Get
            Return m_PageNumberLabelPAGEword
        End Get
        Set(ByVal Value As String)
            m_PageNumberLabelPAGEword = Value
        End Set
    End Property

    Public Property PageNumberLabelOFword() As String
        Get
            Return m_PageNumberLabelOFword
        End Get
        Set(ByVal Value As String)
            m_PageNumberLabelOFword = Value
        End Set
    End Property

    Public Property ZoomStartUp() As clsEnumZoom
        Get
            Return m_ZoomStartUp
        End Get
        Set(ByVal Value As clsEnumZoom)
            m_ZoomStartUp = Value
        End Set
    End Property
 
    Public Property PreviewIconPath() As String
        Get
            Return m_PreviewIconPath
        End Get
        Set(ByVal Value As String)
            m_PreviewIconPath = Value
        End Set
    End Property

    ''' <summary>
    ''' Chooses both whether PrintLabels shows a PrintDialog and which branch of the PrintPage
    ''' handler runs.
    ''' </summary>
    Public Property ShowPrintDialog() As Boolean
        Get
            Return m_ShowPrintDialog
        End Get
        Set(ByVal Value As Boolean)
            m_ShowPrintDialog = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting True also turns on cGrisPale, so grid lines draw light gray. Setting False leaves
    ''' cGrisPale as it was.
    ''' </summary>
    Public Property ShowPreviewGrid() As Boolean
        Get
            Return m_ShowPreviewGrid
        End Get
        Set(ByVal Value As Boolean)
            m_ShowPreviewGrid = Value
            If Value = True Then
                cGrisPale = True
            End If
        End Set
    End Property

    '##########################################################################

    Private Property Orientation() As Orient
        Get
            Return Nothing
        End Get
        Set(ByVal Value As Orient)
            m_Orientation = Value
        End Set
    End Property

    ''' <summary>
    ''' Extra space in inches added below each line before the next one, in mapDocument.
    ''' </summary>
    Public Property LineSpacing() As Single
        Get
            Return m_LineSpacing
        End Get
        Set(ByVal Value As Single)
            m_LineSpacing = Value
        End Set
    End Property

    Public Property LabelFont() As Font
        Get
            Return m_LabelFont
        End Get
        Set(ByVal Value As Font)
            m_LabelFont = Value
        End Set
    End Property

    ''' <summary>
    ''' Inches added to the top position of every line in mapDocument.
    ''' </summary>
    Public Property AdjustStringPositionTop() As Single
        Get
            Return m_AdjustStringPositionTop
        End Get
        Set(ByVal Value As Single)
            m_AdjustStringPositionTop = Value
        End Set
    End Property

    ''' <summary>
    ''' Inches added to every line's left position in mapDocument. It also narrows the text box in
    ''' pText by the same amount.
    ''' </summary>
    Public Property AdjustStringPositionLeft() As Single
        Get
            Return m_AdjustStringPositionLeft
        End Get
        Set(ByVal Value As Single)
            m_AdjustStringPositionLeft = Value
        End Set
    End Property

    Public Property PrintGrid() As Boolean
        Get
            Return m_PrintGrid
        End Get
        Set(ByVal Value As Boolean)
            m_PrintGrid = Value
        End Set
    End Property

    Public Property PreviewBackColor() As Color
        Get
            Return m_PreviewBackColor
        End Get
        Set(ByVal Value As Color)
            m_PreviewBackColor = Value
        End Set
    End Property

    Public Property PageCounterBackColor() As Color
        Get
            Return m_PageCounterBackColor
        End Get
        Set(ByVal Value As Color)
            m_PageCounterBackColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads the sheet geometry, in inches, for the selected catalogue entry. It reads the
    ''' m_LabelCode field, not the argument. It returns True when a Case matches, and False
    ''' otherwise, which makes mapDocument stop with a message. In custom mode it returns before the
    ''' Select so the caller's values are kept.
    ''' </summary>
    Friend Function verifCodeEtiqu(ByVal LabelCode As enumLabelCodes) As Boolean
        Dim mReturn As Boolean = False
        If Me.CustomMode Then
            Return True
        End If
        Select Case m_LabelCode
            Case enumLabelCodes.c2160
                ' Avery 2160 Shipping-Address 1 inch X 2-5/8 inch Labels, 600 per Box
                TopMargin = 0.5 : SideMargin = 0.81 : VertPitch = 1 : HorPitch = 0 : LHeight = 1 : LWidth = 2.63 : NumberAcross = 1 : NumberDown = 4
                mReturn = True
            Case enumLabelCodes.c2162
                ' Avery 2162 Shipping-Address 1-1/3 inch X 4 inch Labels, 300 per Box
                TopMargin = 0.5 : SideMargin = 0.12 : VertPitch = 1.33 : HorPitch = 0 : LHeight = 1.33 : LWidth = 4 : NumberAcross = 1 : NumberDown = 3
                mReturn = True
            Case enumLabelCodes.c2163
                ' Avery 2163 Shipping-Address 2 inch X 4 inch Labels, 200 per Box
                TopMargin = 0.5 : SideMargin = 0.12 : VertPitch = 2 : HorPitch = 0 : LHeight = 2 : LWidth = 4 : NumberAcross = 1 : NumberDown = 2
                mReturn = True
            Case enumLabelCodes.c2180
                ' Avery 2180 Bar-Code Appropriate Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 1-2/3 inches x 3-7/16 inches, 120 Labels
                TopMargin = 0.5 : SideMargin = 0.4 : VertPitch = 0.67 : HorPitch = 0 : LHeight = 0.67 : LWidth = 3.44 : NumberAcross = 1 : NumberDown = 6
                mReturn = True
            Case enumLabelCodes.c2181
                ' Avery 2181 Bar-Code Appropriate Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 1-2/3 inches x 3-7/16 inches, 120 Labels
                TopMargin = 0.5 : SideMargin = 0.4 : VertPitch = 0.67 : HorPitch = 0 : LHeight = 0.67 : LWidth = 3.44 : NumberAcross = 1 : NumberDown = 6
                mReturn = True
            Case enumLabelCodes.c2186
                ' Avery 2186 Postage-Sized Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 2 inches x 2-3/4 inches, 100 Labels
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 0 : LHeight = 2 : LWidth = 2.75 : NumberAcross = 1 : NumberDown = 2
                mReturn = True
            Case enumLabelCodes.c2660
                ' Avery 2660 Kodak Address Labels
                TopMargin = 0.5 : SideMargin = 0.81 : VertPitch = 1 : HorPitch = 0 : LHeight = 1 : LWidth = 2.63 : NumberAcross = 1 : NumberDown = 4
                mReturn = True
            Case enumLabelCodes.c2662
                ' Avery 2662 Kodak Mailing Labels
                TopMargin = 0.5 : SideMargin = 0 : VertPitch = 1.33 : HorPitch = 0 : LHeight = 1.33 : LWidth = 4.13 : NumberAcross = 1 : NumberDown = 3
                mReturn = True
            Case enumLabelCodes.c2663
                ' Avery 2663 Kodak Mailing Labels
                TopMargin = 0.5 : SideMargin = 0 : VertPitch = 2 : HorPitch = 0 : LHeight = 2 : LWidth = 4.13 : NumberAcross = 1 : NumberDown = 2
                mReturn = True
            Case enumLabelCodes.c5066
                ' Avery 5066 Adhesive Business Card Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2, 1/2 inch x 3 inches, 1000 Cards
                TopMargin = 0.66 : SideMargin = 0.75 : VertPitch = 0.67 : HorPitch = 4 : LHeight = 0.5 : LWidth = 3 : NumberAcross = 2 : NumberDown = 15
                mReturn = True
            Case enumLabelCodes.c5095
                ' Avery 5095 Compact Address Labels Compatible with Windows, Macintosh, DOS, Online, 2-1/3 inches x 3-3/8 inches, 2500 Labels, 2 Across
                TopMargin = 0.58 : SideMargin = 0.69 : VertPitch = 2.5 : HorPitch = 3.75 : LHeight = 2.33 : LWidth = 3.38 : NumberAcross = 2 : NumberDown = 4
                mReturn = True
            Case enumLabelCodes.c5096
                ' Avery 5096 Round Labels Compatible with Windows, 2-3/4 inches diameter, 225 Labels
                TopMargin = 0.5 : SideMargin = 0.13 : VertPitch = 3 : HorPitch = 2.75 : LHeight = 2.75 : LWidth = 2.75 : NumberAcross = 3 : NumberDown = 3
                mReturn = True
            Case enumLabelCodes.c5097
                ' Avery 5097 Compact Address Labels, 1-1/2 inches x 4 inches, 1000 Labels, 2 Across
                TopMargin = 1 : SideMargin = 0.16 : VertPitch = 1.5 : HorPitch = 4.19 : LHeight = 1.5 : LWidth = 4 : NumberAcross = 2 : NumberDown = 6
                mReturn = True
            Case enumLabelCodes.c5160
                ' Avery 5160 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 1 inch x 2-5/8 inches, 3000 Labels, 3 Across
                TopMargin = 0.5 : SideMargin = 0.19 : VertPitch = 1 : HorPitch = 2.75 : LHeight = 1 : LWidth = 2.63 : NumberAcross = 3 : NumberDown = 10
                mReturn = True
            Case enumLabelCodes.c5161
                ' Avery 5161 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, Macintosh, 1 inch x 4 inches, 2000 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.16 : VertPitch = 1 : HorPitch = 4.19 : LHeight = 1 : LWidth = 4 : NumberAcross = 2 : NumberDown = 10
                mReturn = True
            Case enumLabelCodes.c5162
                ' Avery 5162 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2 2000 Labels, 1-1/3 inches tall X 4 inches wide
                TopMargin = 0.83 : SideMargin = 0.16 : VertPitch = 1.33 : HorPitch = 4.19 : LHeight = 1.33 : LWidth = 4 : NumberAcross = 2 : NumberDown = 7
                mReturn = True
            Case enumLabelCodes.c5163
                ' Avery 5163 Shipping Labels Compatible with Windows, 2 inches x 4 inches, 1000 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.16 : VertPitch = 2 : HorPitch = 4.19 : LHeight = 2 : LWidth = 4 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5164
                ' Avery 5164 Shipping Labels Compatible with Windows, 3-1/3 inches x 4 inches, 600 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.16 : VertPitch = 3.33 : HorPitch = 4.19 : LHeight = 3.33 : LWidth = 4 : NumberAcross = 2 : NumberDown = 3
                mReturn = True
            Case enumLabelCodes.c5165
                ' Avery 5165 Laser Name Badges Compatible with Windows, 8-1/2 inches x 11 inches, 50 Name Badges
                TopMargin = 0.0 : SideMargin = 0.0 : VertPitch = 0 : HorPitch = 0 : LHeight = 11 : LWidth = 8.5 : NumberAcross = 1 : NumberDown = 1
                mReturn = True
            Case enumLabelCodes.c5167
                ' Zweckform 3657 Stickers for Filing Cards Zweckform parts L 3657 Labels, 25mm Width 	25.4 
                TopMargin = 0.5 : SideMargin = 0.28 : VertPitch = 0.5 : HorPitch = 2.06 : LHeight = 0.5 : LWidth = 1.75 : NumberAcross = 4 : NumberDown = 20
                mReturn = True
            Case enumLabelCodes.c5196
                ' Avery 5196 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 2-3/4 inches x 2-3/4 inches, 675 Labels, 3 Across
                TopMargin = 0.5 : SideMargin = 0.13 : VertPitch = 3 : HorPitch = 2.75 : LHeight = 2.75 : LWidth = 2.75 : NumberAcross = 3 : NumberDown = 3
                mReturn = True
            Case enumLabelCodes.c5197
                ' Avery 5197 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 1-1/2 inches x 4 inches, 1200 Labels, 2 Across
                TopMargin = 1 : SideMargin = 0.16 : VertPitch = 1.5 : HorPitch = 4.19 : LHeight = 1.5 : LWidth = 4 : NumberAcross = 2 : NumberDown = 6
                mReturn = True
            Case enumLabelCodes.c5198
                ' Avery 5198 File Folder Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, 2/3 inch x 3-1/2 inches, 1200 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.5 : VertPitch = 1.67 : HorPitch = 4 : LHeight = 1.67 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 6
                mReturn = True
            Case enumLabelCodes.c5199F
                ' Avery 5199F Full Sheet Labels Compatible with Windows, 8-1/2 inches x 11 inches, 25 Labels
                TopMargin = 0.92 : SideMargin = 1.07 : VertPitch = 1.83 : HorPitch = 3.3 : LHeight = 1.83 : LWidth = 3.06 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5199S
                ' Avery 5199S Snap 'N Stick File Folder Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, 2/3 x 5-13/16 inches, 1000 Labels 1 Across
                TopMargin = 0.5 : SideMargin = 1.34 : VertPitch = 0.67 : HorPitch = 0 : LHeight = 0.67 : LWidth = 5.81 : NumberAcross = 1 : NumberDown = 15
                mReturn = True
            Case enumLabelCodes.c5260
                ' Avery 5260 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 1 inch x 2-5/8 inches, 3000 Labels, 3 Across
                TopMargin = 0.5 : SideMargin = 0.19 : VertPitch = 1 : HorPitch = 2.75 : LHeight = 1 : LWidth = 2.63 : NumberAcross = 3 : NumberDown = 10
                mReturn = True
            Case enumLabelCodes.c5261
                ' Avery 5261 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 1 inch x 4 inches, 2000 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.16 : VertPitch = 1 : HorPitch = 4.19 : LHeight = 1 : LWidth = 4 : NumberAcross = 2 : NumberDown = 10
                mReturn = True
            Case enumLabelCodes.c5262
                ' Avery 5262 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 1-1/3 inches x 4 inches, 1400 Labels, 2 Across
                TopMargin = 0.83 : SideMargin = 0.16 : VertPitch = 1.33 : HorPitch = 4.19 : LHeight = 1.33 : LWidth = 4 : NumberAcross = 2 : NumberDown = 7
                mReturn = True
            Case enumLabelCodes.c5263
                ' Avery 5263 Shipping Labels Compatible with Windows, 2 inches x 4 inches, 1000 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.16 : VertPitch = 2 : HorPitch = 4.19 : LHeight = 2 : LWidth = 4 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5264
                ' Avery 5264 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 3-1/3 inches x 4 inches, 600 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.16 : VertPitch = 3.33 : HorPitch = 4.19 : LHeight = 3.33 : LWidth = 4 : NumberAcross = 2 : NumberDown = 3
                mReturn = True
            Case enumLabelCodes.c5266
                ' Avery 5266 Compatible Business Card Labels 	
                TopMargin = 0.66 : SideMargin = 0.75 : VertPitch = 0.67 : HorPitch = 4 : LHeight = 0.5 : LWidth = 3 : NumberAcross = 2 : NumberDown = 15
                mReturn = True
            Case enumLabelCodes.c5267
                ' Avery 5267 Filing Cards Compatible with Windows 1-3/4 inches x 1/2 inch, 1600 Labels, 4 Across
                TopMargin = 0.5 : SideMargin = 0.28 : VertPitch = 0.5 : HorPitch = 2.06 : LHeight = 0.5 : LWidth = 1.75 : NumberAcross = 4 : NumberDown = 20
                mReturn = True
            Case enumLabelCodes.c5305
                ' Avery 5305 Shipping Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 1-3/4 inches x 7-1/2 inches, 1000 Labels, 1 Across
                TopMargin = 3.38 : SideMargin = 0.5 : VertPitch = 5 : HorPitch = 0 : LHeight = 1.75 : LWidth = 7.5 : NumberAcross = 1 : NumberDown = 2
                mReturn = True
            Case enumLabelCodes.c5309
                ' Avery 5310 Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, DOS Programs, OS/2, 2-1/2 inches x 10 inches, 50 Labels
                TopMargin = 4.63 : SideMargin = 0.5 : VertPitch = 0 : HorPitch = 0 : LHeight = 2.5 : LWidth = 10 : NumberAcross = 1 : NumberDown = 1
                mReturn = True
            Case enumLabelCodes.c5315
                ' Avery 5315 Postcards, 250 Postcards 2 Postcards Per 8-1/2 inches X 11 inches Sheet
                TopMargin = 0.25 : SideMargin = 0.25 : VertPitch = 4.25 : HorPitch = 5.5 : LHeight = 3.75 : LWidth = 5 : NumberAcross = 2 : NumberDown = 2
                mReturn = True
            Case enumLabelCodes.c5361
                ' Avery 5361 Round Disk Labels 140 Labels
                TopMargin = 0.83 : SideMargin = 4.32 : VertPitch = 3.67 : HorPitch = 0 : LHeight = 2 : LWidth = 3.25 : NumberAcross = 1 : NumberDown = 3
                mReturn = True
            Case enumLabelCodes.c5362
                ' Avery 5362 New 3-1/4 inch Round Disk Labels for CD-ROMs, 120 Labels
                TopMargin = 0.83 : SideMargin = 4.32 : VertPitch = 3.67 : HorPitch = 0 : LHeight = 2 : LWidth = 3.25 : NumberAcross = 1 : NumberDown = 3
                mReturn = True
            Case enumLabelCodes.c5364
                ' Avery 5364 Shipping Labels Compatible with Windows, 2-1/16 inches x 3-7/8 inches, 360 Labels, 1 Across
                TopMargin = 0.81 : SideMargin = 4.32 : VertPitch = 3.67 : HorPitch = 0 : LHeight = 2.06 : LWidth = 3.88 : NumberAcross = 1 : NumberDown = 3
                mReturn = True
            Case enumLabelCodes.c5366
                ' Avery 5366 Business Cards Compatible with Word for Windows WordPerfect, ClarisWorks, Lotus WordPro, OS/2, 3-1/2 inches x 2 inches, 750 Cards
                TopMargin = 0.66 : SideMargin = 0.75 : VertPitch = 0.67 : HorPitch = 4 : LHeight = 0.5 : LWidth = 3 : NumberAcross = 2 : NumberDown = 15
                mReturn = True
            Case enumLabelCodes.c5371
                ' Avery 5371 Postage-Sized Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2 1, 3-1/2 inches x 2 inches, 500 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 3.5 : LHeight = 2 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5372
                ' Avery 5372 Olympia Address Labels, 3-1/2 inches x 2 inches, 500 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 3.5 : LHeight = 2 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5376
                ' Address Labels Avery 5376 
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 3.5 : LHeight = 2 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5377
                ' Avery 5377 Olympia Address Labels, 700 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 3.5 : LHeight = 2 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5383
                ' Avery 5383 Mailing Labels
                TopMargin = 1.17 : SideMargin = 0.75 : VertPitch = 2.17 : HorPitch = 3.5 : LHeight = 2.17 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 4
                mReturn = True
            Case enumLabelCodes.c5384
                ' Avery 5384 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 3 inches x 4 inches, 600 Labels, 2 Across
                TopMargin = 1.13 : SideMargin = 0.25 : VertPitch = 3 : HorPitch = 4 : LHeight = 3 : LWidth = 4 : NumberAcross = 2 : NumberDown = 3
                mReturn = True
            Case enumLabelCodes.c5385
                ' Avery 5385 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 3 inches x 4 inches, 600 Labels, 2 Across
                TopMargin = 1.17 : SideMargin = 0.25 : VertPitch = 2.17 : HorPitch = 4 : LHeight = 2.17 : LWidth = 4 : NumberAcross = 2 : NumberDown = 4
                mReturn = True
            Case enumLabelCodes.c5386
                ' Avery 5386 Shipping Address Labels, 5 inches x 3 inches, 300 Labels
                TopMargin = 1 : SideMargin = 1.75 : VertPitch = 3 : HorPitch = 0 : LHeight = 3 : LWidth = 5 : NumberAcross = 1 : NumberDown = 3
                mReturn = True
            Case enumLabelCodes.c5388
                ' Avery 5388 Labels, 240 Per Box, 5-inches x 3-inches, 1 Across
                TopMargin = 1 : SideMargin = 1.75 : VertPitch = 3 : HorPitch = 0 : LHeight = 3 : LWidth = 5 : NumberAcross = 1 : NumberDown = 3
                mReturn = True
            Case enumLabelCodes.c5389
                ' Avery 5389 Mailing Labels, 200 Per Box, 6-inches x 4-inches, 1 Across
                TopMargin = 1.5 : SideMargin = 1.25 : VertPitch = 4 : HorPitch = 0 : LHeight = 4 : LWidth = 6 : NumberAcross = 1 : NumberDown = 2
                mReturn = True
            Case enumLabelCodes.c5395
                ' Avery 5395 Compact Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 1000 Labels
                TopMargin = 0.58 : SideMargin = 0.69 : VertPitch = 2.5 : HorPitch = 3.75 : LHeight = 2.33 : LWidth = 3.38 : NumberAcross = 2 : NumberDown = 4
                mReturn = True
            Case enumLabelCodes.c5660
                ' Avery 5660 Kodak Address Labels, 1 inch x 2-13/16 inches, 3000 Labels, 3 Across
                TopMargin = 0.5 : SideMargin = 0 : VertPitch = 1 : HorPitch = 2.83 : LHeight = 1 : LWidth = 2.83 : NumberAcross = 3 : NumberDown = 10
                mReturn = True
            Case enumLabelCodes.c5661
                ' Avery 5661 Kodak Address Labels, 1 inch x 4-1/4 inches, 2000 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0 : VertPitch = 1 : HorPitch = 4.25 : LHeight = 1 : LWidth = 4.25 : NumberAcross = 2 : NumberDown = 10
                mReturn = True
            Case enumLabelCodes.c5662
                ' Avery 5662 Kodak Address Labels, 1-1/3 inches x 4-1/4 inches, 1400 Labels, 2 Across
                TopMargin = 0.83 : SideMargin = 0 : VertPitch = 1.33 : HorPitch = 4.25 : LHeight = 1.33 : LWidth = 4.25 : NumberAcross = 2 : NumberDown = 7
                mReturn = True
            Case enumLabelCodes.c5663
                ' Avery 5663 Kodak Shipping/Mailing Labels, 2 inches x 4-1/4 inches, 1000 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0 : VertPitch = 2 : HorPitch = 4.25 : LHeight = 2 : LWidth = 4.25 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5664
                ' Avery 5664 Kodak Address Labels Compatible with Windows, 3-1/3 inches x 4-1/4 inches, 600 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0 : VertPitch = 3.33 : HorPitch = 4.25 : LHeight = 3.33 : LWidth = 4.25 : NumberAcross = 2 : NumberDown = 3
                mReturn = True
            Case enumLabelCodes.c5667
                ' Avery 5667 0.5 x 1.75 inch
                TopMargin = 0.5 : SideMargin = 0.3 : VertPitch = 0.5 : HorPitch = 2.05 : LHeight = 0.5 : LWidth = 1.75 : NumberAcross = 4 : NumberDown = 20
                mReturn = True
            Case enumLabelCodes.c5766
                ' Avery 5766 Business Cards Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 3-1/2 inches x 2 inches, 750 Cards
                TopMargin = 0.66 : SideMargin = 0.75 : VertPitch = 0.67 : HorPitch = 4 : LHeight = 0.5 : LWidth = 3 : NumberAcross = 2 : NumberDown = 15
                mReturn = True
            Case enumLabelCodes.c5836_divider
                ' Avery Dividers 5836
                TopMargin = 0.5 : SideMargin = 0.3 : VertPitch = 0.5 : HorPitch = 2.05 : LHeight = 0.5 : LWidth = 1.75 : NumberAcross = 4 : NumberDown = 20
                mReturn = True
            Case enumLabelCodes.c5836_portfolio
                ' Avery Portfolio 2 x 3.5 5836
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 3.5 : LHeight = 2 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5837_divider
                ' Avery Dividers 5837
                TopMargin = 0.5 : SideMargin = 0.3 : VertPitch = 0.5 : HorPitch = 2.05 : LHeight = 0.5 : LWidth = 1.75 : NumberAcross = 4 : NumberDown = 20
                mReturn = True
            Case enumLabelCodes.c5837_portfolio
                ' Avery Portfolio 2 x 3.5 5837
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 3.5 : LHeight = 2 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5838_divider
                ' Avery Dividers 5838
                TopMargin = 0.5 : SideMargin = 0.3 : VertPitch = 0.5 : HorPitch = 2.05 : LHeight = 0.5 : LWidth = 1.75 : NumberAcross = 4 : NumberDown = 20
                mReturn = True
            Case enumLabelCodes.c5838_portfolio
                ' Avery Portfolio 2 x 3.5 5838
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 3.5 : LHeight = 2 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5839_portfolio
                ' Avery Portfolio 2 x 3.5 5839
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 3.5 : LHeight = 2 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5840_portfolio
                ' Avery Portfolio 2 x 3.5 5840
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 3.5 : LHeight = 2 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5841_portfolio
                ' Avery Portfolio 2 x 3.5 5841
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 3.5 : LHeight = 2 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5843
                ' Avery 5843 White Classic Address Labels
                TopMargin = 1.17 : SideMargin = 0.75 : VertPitch = 2.17 : HorPitch = 3.5 : LHeight = 2.17 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 4
                mReturn = True
            Case enumLabelCodes.c5844
                ' Avery 5844 Postage-Sized Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 1-3/4 inches x 7-1/2 inches, 1000 Labels, 1 Across
                TopMargin = 3.38 : SideMargin = 0.5 : VertPitch = 5 : HorPitch = 0 : LHeight = 1.75 : LWidth = 7.5 : NumberAcross = 1 : NumberDown = 2
                mReturn = True
            Case enumLabelCodes.c5845_address
                ' Avery 5845 Commercial Labels, 2-7/8 x 1 inch, 3000/Bx. 	
                TopMargin = 0.5 : SideMargin = 0 : VertPitch = 1 : HorPitch = 2.83 : LHeight = 1 : LWidth = 2.83 : NumberAcross = 3 : NumberDown = 10
                mReturn = True
            Case enumLabelCodes.c5845_note_card
                ' Avery 5845 Presentation "Note Cards" - Use with InkJet Printers
                TopMargin = 0 : SideMargin = 0 : VertPitch = 5.5 : HorPitch = 4.25 : LHeight = 5.5 : LWidth = 4.25 : NumberAcross = 2 : NumberDown = 2
                mReturn = True
            Case enumLabelCodes.c5848_divider
                ' Avery 5848 New Dividers
                TopMargin = 0.5 : SideMargin = 0.3 : VertPitch = 0.5 : HorPitch = 2.05 : LHeight = 0.5 : LWidth = 1.75 : NumberAcross = 4 : NumberDown = 20
                mReturn = True
            Case enumLabelCodes.c5848_portfolio
                ' Avery 5848 New Portfolio (II)
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 3.5 : LHeight = 2 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5849_divider
                ' Avery 5849 New Dividers
                TopMargin = 0.5 : SideMargin = 0.3 : VertPitch = 0.5 : HorPitch = 2.05 : LHeight = 0.5 : LWidth = 1.75 : NumberAcross = 4 : NumberDown = 20
                mReturn = True
            Case enumLabelCodes.c5849_portfolio
                ' Avery 5849 New Portfolio (II)
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 3.5 : LHeight = 2 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 5
                mReturn = True

            Case enumLabelCodes.c5855_divider
                ' Avery 5855 New Dividers
                TopMargin = 0.5 : SideMargin = 0.3 : VertPitch = 0.5 : HorPitch = 2.05 : LHeight = 0.5 : LWidth = 1.75 : NumberAcross = 4 : NumberDown = 20
                mReturn = True
            Case enumLabelCodes.c5855_portfolio
                ' Avery 5855 New Portfolio (II)
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 3.5 : LHeight = 2 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5866
                ' Avery 5866 Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 1/2 inch x 3 inches, 1500 Cards
                TopMargin = 0.66 : SideMargin = 0.75 : VertPitch = 0.67 : HorPitch = 4 : LHeight = 0.5 : LWidth = 3 : NumberAcross = 2 : NumberDown = 15
                mReturn = True
            Case enumLabelCodes.c5883
                ' Avery 5883 Shipping-Address Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2
                TopMargin = 1.17 : SideMargin = 0.75 : VertPitch = 2.17 : HorPitch = 3.5 : LHeight = 2.17 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 4
                mReturn = True
            Case enumLabelCodes.c5895
                ' Avery 5895 Address Labels, 800 Labels, 2-1/3 inches tall X 3-3/8 inches wide
                TopMargin = 0.58 : SideMargin = 0.69 : VertPitch = 2.5 : HorPitch = 3.75 : LHeight = 2.33 : LWidth = 3.38 : NumberAcross = 2 : NumberDown = 4
                mReturn = True
            Case enumLabelCodes.c5896
                ' Avery 5896 Round Labels, 673 Labels
                TopMargin = 0.5 : SideMargin = 0.13 : VertPitch = 3 : HorPitch = 2.75 : LHeight = 2.75 : LWidth = 2.75 : NumberAcross = 3 : NumberDown = 3
                mReturn = True
            Case enumLabelCodes.c5897
                ' Avery 5897 Compact Address Labels, Compatible with Word for Windows
                ' WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs
                TopMargin = 1 : SideMargin = 0.16 : VertPitch = 1.5 : HorPitch = 4.19 : LHeight = 1.5 : LWidth = 4 : NumberAcross = 2 : NumberDown = 6
                mReturn = True
            Case enumLabelCodes.c5920
                ' Avery 5920 Small File Folder Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, 3 Across
                TopMargin = 0.5 : SideMargin = 0.19 : VertPitch = 1 : HorPitch = 2.75 : LHeight = 1 : LWidth = 2.63 : NumberAcross = 3 : NumberDown = 10
                mReturn = True
            Case enumLabelCodes.c5922
                ' Avery 5922 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 1-1/3 inches x 4 inches, 1400 Labels, 2 Across
                TopMargin = 0.83 : SideMargin = 0.16 : VertPitch = 1.33 : HorPitch = 4.19 : LHeight = 1.33 : LWidth = 4 : NumberAcross = 2 : NumberDown = 7
                mReturn = True
            Case enumLabelCodes.c5923
                ' Avery 5923 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 2 inches x 4 inches, 1000 Labels
                TopMargin = 0.5 : SideMargin = 0.16 : VertPitch = 2 : HorPitch = 4.19 : LHeight = 2 : LWidth = 4 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5927
                ' Zweckform 3657 Stickers for Filing Cards Zweckform parts L 3657 Labels, 25mm Width 25.4 
                TopMargin = 0.5 : SideMargin = 0.28 : VertPitch = 0.5 : HorPitch = 2.06 : LHeight = 0.5 : LWidth = 1.75 : NumberAcross = 4 : NumberDown = 20
                mReturn = True
            Case enumLabelCodes.c5930
                'Avery 5930 Shipping Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2 1 inch x 2-13/16 inches, 3000 Labels, 3 Across
                TopMargin = 0.5 : SideMargin = 0.0 : VertPitch = 1 : HorPitch = 2.83 : LHeight = 1 : LWidth = 2.83 : NumberAcross = 3 : NumberDown = 10
                mReturn = True
            Case enumLabelCodes.c5932
                ' Avery 5932 Shipping Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, 4 1/4 x 1 1/3 Labels, 1400 Labels, 2 Across
                TopMargin = 0.83 : SideMargin = 0 : VertPitch = 1.33 : HorPitch = 4.25 : LHeight = 1.33 : LWidth = 4.25 : NumberAcross = 2 : NumberDown = 7
                mReturn = True
            Case enumLabelCodes.c5960
                ' Avery 5960 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 1 inch x 2-5/8 inches, 3000 Labels, 3 Across
                TopMargin = 0.5 : SideMargin = 0.19 : VertPitch = 1 : HorPitch = 2.75 : LHeight = 1 : LWidth = 2.63 : NumberAcross = 3 : NumberDown = 10
                mReturn = True
            Case enumLabelCodes.c5961
                ' Avery 5961 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 1 inch x 4 inches, 2000 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.16 : VertPitch = 1 : HorPitch = 4.19 : LHeight = 1 : LWidth = 4 : NumberAcross = 2 : NumberDown = 10
                mReturn = True
            Case enumLabelCodes.c5962
                'Avery 5962 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 1-1/3 inches x 4 inches, 1400 Labels, 2 Across
                TopMargin = 0.83 : SideMargin = 0.16 : VertPitch = 1.33 : HorPitch = 4.19 : LHeight = 1.33 : LWidth = 4 : NumberAcross = 2 : NumberDown = 7
                mReturn = True
            Case enumLabelCodes.c5963
                ' Avery 5963 Shipping Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 2 inches x 4 inches, 1000 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.16 : VertPitch = 2 : HorPitch = 4.19 : LHeight = 2 : LWidth = 4 : NumberAcross = 2 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c5966
                ' Avery 5966 Business Cards Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 3-1/2 inches x 2 inches, 750 Cards
                TopMargin = 0.66 : SideMargin = 0.75 : VertPitch = 0.67 : HorPitch = 4 : LHeight = 0.5 : LWidth = 3 : NumberAcross = 2 : NumberDown = 15
                mReturn = True
            Case enumLabelCodes.c5970
                ' Avery 5970 Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS, 3000 Labels, 3 Across
                TopMargin = 0.5 : SideMargin = 0.19 : VertPitch = 1 : HorPitch = 2.75 : LHeight = 1 : LWidth = 2.63 : NumberAcross = 3 : NumberDown = 10
                mReturn = True
            Case enumLabelCodes.c5971
                TopMargin = 0.5 : SideMargin = 0.19 : VertPitch = 1 : HorPitch = 2.75 : LHeight = 1 : LWidth = 2.63 : NumberAcross = 3 : NumberDown = 10
                mReturn = True
            Case enumLabelCodes.c5972
                ' Avery 5972 Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 3000 Labels, 3 Across
                TopMargin = 0.5 : SideMargin = 0.19 : VertPitch = 1 : HorPitch = 2.75 : LHeight = 1 : LWidth = 2.63 : NumberAcross = 3 : NumberDown = 10
                mReturn = True
            Case enumLabelCodes.c5979
                ' Avery 5979 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 300 Labels
                TopMargin = 0.5 : SideMargin = 0.19 : VertPitch = 1 : HorPitch = 2.75 : LHeight = 1 : LWidth = 2.63 : NumberAcross = 3 : NumberDown = 10
                mReturn = True
            Case enumLabelCodes.c5980
                ' Avery 5980 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 1500 Labels, 3 Across
                TopMargin = 0.5 : SideMargin = 0.19 : VertPitch = 1 : HorPitch = 2.75 : LHeight = 1 : LWidth = 2.63 : NumberAcross = 3 : NumberDown = 10
                mReturn = True
            Case enumLabelCodes.c6460
                ' Avery 6460 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2, 1 x 2-5/8, 1500 Labels
                TopMargin = 0.5 : SideMargin = 0.19 : VertPitch = 1 : HorPitch = 2.75 : LHeight = 1 : LWidth = 2.63 : NumberAcross = 3 : NumberDown = 10
                mReturn = True
            Case enumLabelCodes.c6464
                ' Avery 6464 Shipping Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, 3-1/3 inches x 4 inches, 600 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.16 : VertPitch = 3.33 : HorPitch = 4.19 : LHeight = 3.33 : LWidth = 4 : NumberAcross = 2 : NumberDown = 3
                mReturn = True

            Case enumLabelCodes.c6466
                'Avery 6466 Shipping Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2 1/2 inch x 3 inches, 1500 Labels, 2 Across
                TopMargin = 0.66 : SideMargin = 0.75 : VertPitch = 0.67 : HorPitch = 4 : LHeight = 0.5 : LWidth = 3 : NumberAcross = 2 : NumberDown = 15
                mReturn = True

            Case enumLabelCodes.c6490
                'Avery 6490 Name Badges Compatible with Windows, 1000 Name Badges, 3 Across
                TopMargin = 0.5 : SideMargin = 0.13 : VertPitch = 2 : HorPitch = 2.78 : LHeight = 2 : LWidth = 2.69 : NumberAcross = 3 : NumberDown = 5
                mReturn = True
            Case enumLabelCodes.c8160
                'Avery 8160 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2, 1 inch x 2-5/8 inches, 3000 Labels, 3 Across
                TopMargin = 0.5 : SideMargin = 0.19 : VertPitch = 1 : HorPitch = 2.75 : LHeight = 1 : LWidth = 2.63 : NumberAcross = 3 : NumberDown = 10
                mReturn = True

            Case enumLabelCodes.c8161
                'Avery 8161 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 Macintosh,1 inch x 4 inches, 2000 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.16 : VertPitch = 1 : HorPitch = 4.19 : LHeight = 1 : LWidth = 4 : NumberAcross = 2 : NumberDown = 10
                mReturn = True

            Case enumLabelCodes.c8162
                'Avery 8162 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 2000 Labels, 1-1/3 inches tall X 4 inches wide
                TopMargin = 0.83 : SideMargin = 0.16 : VertPitch = 1.33 : HorPitch = 4.19 : LHeight = 1.33 : LWidth = 4 : NumberAcross = 2 : NumberDown = 7
                mReturn = True

            Case enumLabelCodes.c8163
                'Avery 8163 Shipping Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 2 inches x 4 inches, 1000 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.16 : VertPitch = 2 : HorPitch = 4.19 : LHeight = 2 : LWidth = 4 : NumberAcross = 2 : NumberDown = 5
                mReturn = True

            Case enumLabelCodes.c8164
                'Avery 8164 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2 3-1/3 inches x 4 inches, 600 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.16 : VertPitch = 3.33 : HorPitch = 4.19 : LHeight = 3.33 : LWidth = 4 : NumberAcross = 2 : NumberDown = 3
                mReturn = True

            Case enumLabelCodes.c8165
                'Avery 8165 Full Page Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 8-1/2 inches x 11 inches, 50 Labels
                TopMargin = 0.0 : SideMargin = 0.0 : VertPitch = 0 : HorPitch = 0 : LHeight = 11 : LWidth = 8.5 : NumberAcross = 1 : NumberDown = 1
                mReturn = True

            Case enumLabelCodes.c8166
                'Avery 8166 Business Card Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 1/2 inch x 3 inches, 1500 Cards, 2 Across
                TopMargin = 0.66 : SideMargin = 0.75 : VertPitch = 0.67 : HorPitch = 4 : LHeight = 0.5 : LWidth = 3 : NumberAcross = 2 : NumberDown = 15
                mReturn = True

            Case enumLabelCodes.c8167
                'Avery 8167 Filing Card Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 1-3/4 inches x 1/2 inch, 1600 Labels, 4 Across
                TopMargin = 0.5 : SideMargin = 0.28 : VertPitch = 0.5 : HorPitch = 2.06 : LHeight = 0.5 : LWidth = 1.75 : NumberAcross = 4 : NumberDown = 20
                mReturn = True

            Case enumLabelCodes.c8196
                'Avery 8196 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 2-3/4 inches x 2-3/4 inches, 675 Labels, 3 Across
                TopMargin = 0.5 : SideMargin = 0.13 : VertPitch = 3 : HorPitch = 2.75 : LHeight = 2.75 : LWidth = 2.75 : NumberAcross = 3 : NumberDown = 3
                mReturn = True

            Case enumLabelCodes.c8366
                'Avery 8366 Business Card Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 1/2 inch x 3 inches, 1500, Cards 2 Across
                TopMargin = 0.66 : SideMargin = 0.75 : VertPitch = 0.67 : HorPitch = 4 : LHeight = 0.5 : LWidth = 3 : NumberAcross = 2 : NumberDown = 15
                mReturn = True

            Case enumLabelCodes.c8371
                'Avery 8371 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 3-1/2 inches x 2 inches, 500 Labels 2 Across
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 3.5 : LHeight = 2 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 5
                mReturn = True

            Case enumLabelCodes.c8372
                'Avery 8372 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 3-1/2 inches x 2 inches, 500 Labels 2 Across
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 3.5 : LHeight = 2 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 5
                mReturn = True

            Case enumLabelCodes.c8376
                'Avery 8376 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 3-1/2 inches x 2 inches, 500 Labels 2 Across
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 3.5 : LHeight = 2 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 5
                mReturn = True

            Case enumLabelCodes.c8377
                'Avery 8377 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 3-1/2 inches x 2 inches, 500 Labels 2 Across
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 2 : HorPitch = 3.5 : LHeight = 2 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 5
                mReturn = True

            Case enumLabelCodes.c8460
                'Avery 8460 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 1 inch x 2-5/8 inches, 3000 Labels, 3 Across
                TopMargin = 0.5 : SideMargin = 0.19 : VertPitch = 1 : HorPitch = 2.75 : LHeight = 1 : LWidth = 2.63 : NumberAcross = 3 : NumberDown = 10
                mReturn = True

            Case enumLabelCodes.c8462
                'Avery 8462 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 1-1/3 inches x 4 inches, 1400 Labels, 2 Across
                TopMargin = 0.83 : SideMargin = 0.16 : VertPitch = 1.33 : HorPitch = 4.19 : LHeight = 1.33 : LWidth = 4 : NumberAcross = 2 : NumberDown = 7
                mReturn = True

            Case enumLabelCodes.c8463
                'Avery 8463 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 2 inches x 4 inches, 1000 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.16 : VertPitch = 2 : HorPitch = 4.19 : LHeight = 2 : LWidth = 4 : NumberAcross = 2 : NumberDown = 5
                mReturn = True

            Case enumLabelCodes.c8660
                'Avery 8660 Appropriate Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 1 inch x 2-5/8 inches, 3000 Labels, 3 Across
                TopMargin = 0.5 : SideMargin = 0.19 : VertPitch = 1 : HorPitch = 2.75 : LHeight = 1 : LWidth = 2.63 : NumberAcross = 3 : NumberDown = 10
                mReturn = True

            Case enumLabelCodes.c8662
                'Avery 8662 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 1-1/3 inches x 4 inches, 1400 Labels, 2 Across
                TopMargin = 0.83 : SideMargin = 0.16 : VertPitch = 1.33 : HorPitch = 4.19 : LHeight = 1.33 : LWidth = 4 : NumberAcross = 2 : NumberDown = 7
                mReturn = True

            Case enumLabelCodes.c8663
                'Avery 8663 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, OS/2 2 inches x 4 inches, 1000 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.16 : VertPitch = 2 : HorPitch = 4.19 : LHeight = 2 : LWidth = 4 : NumberAcross = 2 : NumberDown = 5
                mReturn = True

            Case enumLabelCodes.c8667
                ' Avery 8667 Labels, .5  x 1-3/4 inch  (2-1/16 HORIZONTAL PITCH) 	4 Across, 20 DOWN, 1600 Labels
                TopMargin = 0.5 : SideMargin = 0.28 : VertPitch = 0.5 : HorPitch = 2.06 : LHeight = 0.5 : LWidth = 1.75 : NumberAcross = 4 : NumberDown = 20
                mReturn = True

            Case enumLabelCodes.c8920
                ' Avery 8920 Address Labels, Compatible with Windows, 3 Across
                TopMargin = 0.5 : SideMargin = 0.19 : VertPitch = 1 : HorPitch = 2.75 : LHeight = 1 : LWidth = 2.63 : NumberAcross = 3 : NumberDown = 10
                mReturn = True

            Case enumLabelCodes.c8922
                ' Avery 8922 Shipping Address Labels Compatible with Windows, 1400 Labels, 2 Across
                TopMargin = 0.83 : SideMargin = 0.16 : VertPitch = 1.33 : HorPitch = 4.19 : LHeight = 1.33 : LWidth = 4 : NumberAcross = 2 : NumberDown = 7
                mReturn = True

            Case enumLabelCodes.c8923
                ' Avery 8923 Shipping Labels Compatible with Windows, 2 inches x 4 inches, 1000 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 0.16 : VertPitch = 2 : HorPitch = 4.19 : LHeight = 2 : LWidth = 4 : NumberAcross = 2 : NumberDown = 5
                mReturn = True

            Case enumLabelCodes.c8927
                ' Avery 8927 filing Labels, 1.75 x .5 Inch, 1600 Labels, Compatible with Windows
                TopMargin = 0.5 : SideMargin = 0.28 : VertPitch = 0.5 : HorPitch = 2.06 : LHeight = 0.5 : LWidth = 1.75 : NumberAcross = 4 : NumberDown = 20
                mReturn = True

            Case enumLabelCodes.c8930
                ' Avery 8930 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2 3000 Labels, 3 Across
                TopMargin = 0.5 : SideMargin = 0.19 : VertPitch = 1 : HorPitch = 2.75 : LHeight = 1 : LWidth = 2.63 : NumberAcross = 3 : NumberDown = 10
                mReturn = True

            Case enumLabelCodes.c8932
                ' Avery 8932 Address Labels Compatible with Word for Windows, WordPerfect, ClarisWorks, Lotus WordPro, DOS Programs, OS/2 1-1/3 inches x 4 inches, 1400 Labels, 2 Across
                TopMargin = 0.83 : SideMargin = 0.16 : VertPitch = 1.33 : HorPitch = 4.19 : LHeight = 1.33 : LWidth = 4 : NumberAcross = 2 : NumberDown = 7
                mReturn = True

            Case enumLabelCodes.c12_294
                ' Avery 12/294 Rename It Waste Bin Labels Compatible with Windows, 800 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 1 : VertPitch = 2.5 : HorPitch = 4.13 : LHeight = 2.5 : LWidth = 3.13 : NumberAcross = 2 : NumberDown = 4
                mReturn = True

            Case enumLabelCodes.c12_295
                ' Avery 12/295 Rename It Waste Bin Labels Compatible with Windows, 800 Labels, 2 Across
                TopMargin = 0.5 : SideMargin = 1 : VertPitch = 2.5 : HorPitch = 4.13 : LHeight = 2.5 : LWidth = 3.13 : NumberAcross = 2 : NumberDown = 4
                mReturn = True

            Case enumLabelCodes.c12_296
                ' Avery 12/296 Rename It Key Chain Labels Compatible with Windows
                TopMargin = 1 : SideMargin = 1.63 : VertPitch = 3 : HorPitch = 0 : LHeight = 3 : LWidth = 5.38 : NumberAcross = 1 : NumberDown = 3
                mReturn = True

            Case enumLabelCodes.c12_297
                ' Avery 12/297 Rename It Key Chain Labels Compatible with Windows
                TopMargin = 1 : SideMargin = 1.63 : VertPitch = 3 : HorPitch = 0 : LHeight = 3 : LWidth = 5.38 : NumberAcross = 1 : NumberDown = 3
                mReturn = True

            Case enumLabelCodes.cHidden_Tab_3
                ' Avery (CODE 3) -Hidden Tab, 1325 Labels
                TopMargin = 0.63 : SideMargin = 4.94 : VertPitch = 3.38 : HorPitch = 0 : LHeight = 3.13 : LWidth = 3.31 : NumberAcross = 1 : NumberDown = 3
                mReturn = True

            Case enumLabelCodes.cHidden_Tab_5
                ' Avery Code5 Hidden Tab Index with Fold-over Label, 275 Labels, 1 Across, 5 Down
                TopMargin = 0.63 : SideMargin = 5.13 : VertPitch = 2 : HorPitch = 0 : LHeight = 2 : LWidth = 3 : NumberAcross = 1 : NumberDown = 5
                mReturn = True

            Case enumLabelCodes.cHidden_Tab_8
                'Hidden Tab Index Labels with Fold-over Label, 1600 Labels, 8 Down
                TopMargin = 0.63 : SideMargin = 5.13 : VertPitch = 1.22 : HorPitch = 0 : LHeight = 1.22 : LWidth = 3 : NumberAcross = 1 : NumberDown = 8
                mReturn = True

            Case enumLabelCodes.cHidden_Tab_10
                ' Code 10: Hidden Tab, 1750 Labels
                TopMargin = 0.63 : SideMargin = 5.13 : VertPitch = 1 : HorPitch = 0 : LHeight = 1 : LWidth = 3 : NumberAcross = 1 : NumberDown = 10
                mReturn = True

            Case enumLabelCodes.cIndex_Maker_3
                ' Avery (code 3) Index Maker Laser Printer Label, 2 across by 20 down
                TopMargin = 0.5 : SideMargin = 0.5 : VertPitch = 0.5 : HorPitch = 4.38 : LHeight = 0.5 : LWidth = 3.13 : NumberAcross = 2 : NumberDown = 20
                mReturn = True

            Case enumLabelCodes.cIndex_Maker_5
                ' Code #5 Index Maker Laser Printer Label
                TopMargin = 0.5 : SideMargin = 0.3 : VertPitch = 0.5 : HorPitch = 2.05 : LHeight = 0.5 : LWidth = 1.75 : NumberAcross = 4 : NumberDown = 20
                mReturn = True

            Case enumLabelCodes.cIndex_Maker_8
                ' Code #8 Index Maker Laser Printer Label
                TopMargin = 0.5 : SideMargin = 0.5 : VertPitch = 0.5 : HorPitch = 2.13 : LHeight = 0.5 : LWidth = 1.13 : NumberAcross = 4 : NumberDown = 20
                mReturn = True

            Case enumLabelCodes.cProtection_Tab_8
                TopMargin = 0.29 : SideMargin = 6.05 : VertPitch = 0.65 : HorPitch = 0 : LHeight = 0.65 : LWidth = 1.38 : NumberAcross = 1 : NumberDown = 16
                mReturn = True

            Case enumLabelCodes.cReady_Index_5
                TopMargin = 0.63 : SideMargin = 5.13 : VertPitch = 2 : HorPitch = 0 : LHeight = 1.88 : LWidth = 3 : NumberAcross = 1 : NumberDown = 5
                mReturn = True

            Case enumLabelCodes.cReady_Index_8
                TopMargin = 0.78 : SideMargin = 5.13 : VertPitch = 1.22 : HorPitch = 0 : LHeight = 1.13 : LWidth = 3 : NumberAcross = 1 : NumberDown = 8
                mReturn = True

            Case enumLabelCodes.cReady_Index_10
                TopMargin = 0.63 : SideMargin = 5.13 : VertPitch = 1 : HorPitch = 0 : LHeight = 0.88 : LWidth = 3 : NumberAcross = 1 : NumberDown = 10
                mReturn = True

            Case enumLabelCodes.cReady_Index_12
                TopMargin = 0.5 : SideMargin = 5.13 : VertPitch = 0.84 : HorPitch = 0 : LHeight = 0.84 : LWidth = 3 : NumberAcross = 1 : NumberDown = 12
                mReturn = True

            Case enumLabelCodes.cReady_Index_15
                TopMargin = 0.94 : SideMargin = 5.13 : VertPitch = 0.63 : HorPitch = 0 : LHeight = 0.47 : LWidth = 3 : NumberAcross = 1 : NumberDown = 15
                mReturn = True

            ' Spine entries describe one label per sheet. VertPitch 0 clamps the vertical gap to
            ' 0.
            Case enumLabelCodes.cReady_Index_Spine_1
                TopMargin = 0.88 : SideMargin = 0.75 : VertPitch = 0 : HorPitch = 0 : LHeight = 0.88 : LWidth = 9.5 : NumberAcross = 1 : NumberDown = 1
                mReturn = True

            Case enumLabelCodes.cReady_Index_Spine_1_1_2
                TopMargin = 1.75 : SideMargin = 0.75 : VertPitch = 0 : HorPitch = 0 : LHeight = 1.13 : LWidth = 9.5 : NumberAcross = 1 : NumberDown = 1
                mReturn = True

            Case enumLabelCodes.cReady_Index_Spine_2
                TopMargin = 3.13 : SideMargin = 0.75 : VertPitch = 0 : HorPitch = 0 : LHeight = 1.88 : LWidth = 9.5 : NumberAcross = 1 : NumberDown = 1
                mReturn = True

            Case enumLabelCodes.cReady_Index_Spine_3
                TopMargin = 5 : SideMargin = 0.75 : VertPitch = 0 : HorPitch = 0 : LHeight = 2.63 : LWidth = 9.5 : NumberAcross = 1 : NumberDown = 1
                mReturn = True

            Case enumLabelCodes.cSelf_Adhesive_Tab_1
                TopMargin = 0.5 : SideMargin = 1 : VertPitch = 0.34 : HorPitch = 1 : LHeight = 0.34 : LWidth = 1 : NumberAcross = 2 : NumberDown = 15
                mReturn = True

            Case enumLabelCodes.cSelf_Adhesive_Tab_1_1_2
                TopMargin = 0.5 : SideMargin = 0.5 : VertPitch = 0.34 : HorPitch = 1.5 : LHeight = 0.34 : LWidth = 1.5 : NumberAcross = 2 : NumberDown = 15
                mReturn = True

            Case enumLabelCodes.cSelf_Adhesive_Tab_2
                TopMargin = 0.5 : SideMargin = 0.13 : VertPitch = 0.34 : HorPitch = 2 : LHeight = 0.34 : LWidth = 2 : NumberAcross = 2 : NumberDown = 15
                mReturn = True

            Case enumLabelCodes.cTitleFrames_Spine_1
                TopMargin = 1.25 : SideMargin = 0.5 : VertPitch = 1 : HorPitch = 0 : LHeight = 1 : LWidth = 10 : NumberAcross = 1 : NumberDown = 6
                mReturn = True

            Case enumLabelCodes.cTitleFrames_Spine_1_1_2
                TopMargin = 1.25 : SideMargin = 0.5 : VertPitch = 1.5 : HorPitch = 0 : LHeight = 1.5 : LWidth = 10 : NumberAcross = 1 : NumberDown = 4
                mReturn = True

            Case enumLabelCodes.cWorkSaver_5
                TopMargin = 0.5 : SideMargin = 0.25 : VertPitch = 0.33 : HorPitch = 2 : LHeight = 0.33 : LWidth = 2 : NumberAcross = 4 : NumberDown = 15
                mReturn = True

            Case enumLabelCodes.cWorkSaver_8
                TopMargin = 0.5 : SideMargin = 0.75 : VertPitch = 0.33 : HorPitch = 1.5 : LHeight = 0.33 : LWidth = 1.5 : NumberAcross = 2 : NumberDown = 15
                mReturn = True

            Case enumLabelCodes.cWorkSaver_Inserts_1_3_Cut
                TopMargin = 1 : SideMargin = 0.75 : VertPitch = 0.5 : HorPitch = 3.5 : LHeight = 0.5 : LWidth = 3.5 : NumberAcross = 2 : NumberDown = 10
                mReturn = True

            Case enumLabelCodes.cWorkSaver_Inserts_1_5_Cut
                TopMargin = 1 : SideMargin = 0.25 : VertPitch = 0.5 : HorPitch = 2 : LHeight = 0.5 : LWidth = 2 : NumberAcross = 2 : NumberDown = 10
                mReturn = True

            ' Dymo address label, 1-1/8 inches x 3-1/2 inches, fed one label per page
            Case enumLabelCodes.cDymo_Address_Label
                TopMargin = 0 : SideMargin = 0 : VertPitch = 1.13 : HorPitch = 0 : LHeight = 1.13 : LWidth = 3.5 : NumberAcross = 1 : NumberDown = 1
                mReturn = True

        End Select
        ' False here means no Case matched m_LabelCode.
        Return mReturn
    End Function

    ''' <summary>
    ''' Ceiling division of records by labels per sheet. Example: on a 3 x 10 sheet, 30 records give
    ''' 1 page and 31 give 2. Zero records give 0 pages. A sheet with zero labels across or down
    ''' makes the Mod throw DivideByZeroException.
    ''' </summary>
    Friend Function calcTotalPages(ByVal nbRecords As Integer) As Integer
        Dim labelsPerPage As Integer = NumberAcross * NumberDown
        If nbRecords Mod labelsPerPage = 0 Then
            ' The division is floating-point, but it is exact here because the remainder is 0.
            Return CType(nbRecords / labelsPerPage, Integer)
        Else
            ' Int drops the fraction, and the +1 covers the partial last sheet: 31 / 30 = 1.03
            ' becomes 1 + 1 = 2.
            Return CType(Int(nbRecords / labelsPerPage) + 1, Integer)
        End If
    End Function

    ''' <summary>
    ''' Returns a location that centres Ctl on the container's outer Width and Height. An axis not
    ''' requested keeps Ctl's current coordinate. The control is not moved; the caller assigns the
    ''' result.
    ''' </summary>
    Friend Function centerCtl(ByVal Cntr As ContainerControl, _
            ByVal Ctl As Control, _
            ByVal horizontal As Boolean, _
            ByVal vertical As Boolean) As Point
        ' Create a new point for the return value, as a copy of the current point
        Dim newLocation As Point = Ctl.Location
        ' Calculate the new horizontal coordinate of the control
        If horizontal Then
            newLocation.X = CInt(Cntr.Width / 2 - Ctl.Width / 2)
        End If
        'Calculate the new vertical coordinate of the control 
        If vertical Then
            newLocation.Y = CInt(Cntr.Height / 2 - Ctl.Height / 2)
        End If
        Return newLocation
    End Function

    Private Sub AddArray(ByVal mArray As Object)
        If IsNothing(LabelArrays) Then LabelArrays = New ArrayList
        LabelArrays.Add(mArray)
    End Sub

    ''' <summary>
    ''' Call once per label line, in order: the nth call sets the font of line n. Lines without a
    ''' call get LabelFont in mapDocument.
    ''' </summary>
    Public Sub AddFontForLine(ByVal mFont As Font)
        ' Both lists are created together so they stay the same length.
        If IsNothing(FontArray) Then
            FontArray = New ArrayList
            FontSizeArray = New ArrayList
        End If
        FontArray.Add(mFont)
        ' 0.013888... is 1 / 72, points to inches: a 12 point font gives 0.1667 inch.
        HauteurCaracPouces = mFont.SizeInPoints * 0.013888888888888888
        FontSizeArray.Add(HauteurCaracPouces)
    End Sub

    ''' <summary>
    ''' Call once per label line, in order. Lines without a call default to Near in mapDocument.
    ''' </summary>
    Public Sub AddLineAlignment(ByVal align As StringAlignment)
        If IsNothing(LineAlignmentArray) Then
            LineAlignmentArray = New ArrayList
        End If
        LineAlignmentArray.Add(align)
    End Sub

    Private Sub UseDataTable(ByVal argDataTable As DataTable)
        cDataMODE = enumDataMode.DataTable_Mode
    End Sub

    ''' <summary>
    ''' Each column becomes one line of every label and each row one label. The table is kept by
    ''' reference and read when mapDocument runs, so changes made before printing are included.
    ''' </summary>
    Public Sub UseData(ByVal argDataTable As DataTable)
        cObjDataTable = argDataTable
        cDataMODE = enumDataMode.DataTable_Mode
    End Sub

    ''' <summary>
    ''' Each array passed becomes one label line. Arrays are appended to LabelArrays, so a second
    ''' call adds more lines instead of replacing the first set.
    ''' </summary>
    Public Sub UseData(ByVal ParamArray argArrays() As Array)
        If IsNothing(LabelArrays) Then LabelArrays = New ArrayList
        Dim item As Object
        For Each item In argArrays
            LabelArrays.Add(item)
        Next
        cDataMODE = enumDataMode.Array_Mode
    End Sub

    Private Sub UseArrays(ByVal ParamArray argArrays() As Array)
        If IsNothing(LabelArrays) Then LabelArrays = New ArrayList
        Dim item As Object
        For Each item In argArrays
            LabelArrays.Add(item)
        Next
    End Sub

    ''' <summary>
    ''' Fills PrintersList with installed printer names, growing the array by one per printer. With
    ''' no printers it warns and leaves PrintersList unchanged.
    ''' </summary>
    Friend Sub enumeratePrinters()
        Dim PrinterCtr As Long
        For Each Prnt As String In PrinterSettings.InstalledPrinters
            ReDim Preserve PrintersList( _
                           CType(PrinterCtr, Int32))
            PrintersList(CType(PrinterCtr, Int32)) = Prnt
            PrinterCtr += 1
        Next Prnt
        If PrinterCtr = 0 Then
            MessageBox.Show("No " & _
                                "printers installed.", _
                                Application.ProductName, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Walks the whole enumeration to count it.
    ''' </summary>
    Friend Function CountValues(ByVal myList As IEnumerable) As Integer
        Dim myEnum As IEnumerator = myList.GetEnumerator
        Dim iCounter As Integer
        While myEnum.MoveNext
            iCounter += 1
        End While
        Return iCounter
    End Function

    ''' <summary>
    ''' Builds the whole page structure before anything is drawn. It sets the sheet geometry, pads
    ''' the per-line font and alignment lists to the line count, computes the page count, dimensions
    ''' cPage and fills every label's text and position. It also resets the page range to all pages.
    ''' </summary>
    Friend Sub mapDocument()
        Dim bISEtiquetteFound As Boolean = False
        Dim recordIndex As Integer
        Dim sPageY2 As Single
        Dim posCol As Single
        Dim pitchWidth As Single
        Dim pitchHeight As Single
        Dim lastRecord As Integer = 0
        Dim iL, iC, iLine As Integer
        ' Check first if label code given is known
        bISEtiquetteFound = verifCodeEtiqu(m_LabelCode)
        If bISEtiquetteFound = False Then
            MsgBox("You did not specify a label code !")
            Return
        End If

        MargeHaut = CType(TopMargin, Single)
        MargeGauche = CType(SideMargin, Single)
        ' The gap between labels is the pitch minus the label size, floored at 0. Example:
        ' HorPitch 2.75 and LWidth 2.63 leave a 0.12 inch gap. A pitch of 0, used for
        ' single-column sheets, gives a negative value that clamps to 0.
        pitchWidth = CType(HorPitch - LWidth, Single)
        If pitchWidth < 0 Then pitchWidth = 0
        pitchHeight = CType(VertPitch - LHeight, Single)
        If pitchHeight < 0 Then pitchHeight = 0

        Select Case cDataMODE
            Case enumDataMode.Array_Mode
                ' In array mode the counter starts at 0 and is incremented before it is read, so
                ' element 0 of each array is never printed. Records come from index 1 through the
                ' last index, and lastRecord is both that last index and the record count.
                lastRecord = CountValues(LabelArrays(0)) - 1
                ' Each array, or each DataTable column below, is one line of text on every label.
                nbLignesParEtiquette = LabelArrays.Count
                recordIndex = 0
                ' An array with a single element gives lastRecord = 0 and stops here with a
                ' message, since it holds no printable record.
                If lastRecord = 0 Then
                    MsgBox("There is no records in your arrays.")
                    Return
                End If
            Case enumDataMode.DataTable_Mode
                ' create an array for each column
                nbLignesParEtiquette = cObjDataTable.Columns.Count
                lastRecord = cObjDataTable.Rows.Count - 1
                ' Starting at -1 makes the first increment give row 0, so DataTable rows are used
                ' from 0 through Rows.Count - 1.
                recordIndex = -1
                If lastRecord < 0 Then
                    MsgBox("There is no records in your DataTable.")
                    Return
                End If
        End Select
        ' lastRecord is the index of the last record in both modes. Array records start at 1, so
        ' there it is also the record count. DataTable rows start at 0, so there it is one less
        ' than the record count, which is why the page count below adds 1 only for the table.
        TotalNumberOfRecords = lastRecord

        ' fonts and points
        If IsNothing(m_LabelFont) Then
            m_LabelFont = New Font("Arial", 10)
        End If
        ' the list of fonts is empty...
        If IsNothing(FontArray) Then
            FontArray = New ArrayList
            FontSizeArray = New ArrayList
            For ItemIndex = 0 To nbLignesParEtiquette - 1
                FontArray.Add(m_LabelFont)
                FontSizeArray.Add(m_LabelFont.SizeInPoints * 0.013888888888888888)
            Next
        End If
        ' Pads the font lists so there is one font per label line. Fonts added beyond the line
        ' count stay in the list but are never read.
        For ItemIndex = FontArray.Count To nbLignesParEtiquette - 1
            FontArray.Add(m_LabelFont)
            FontSizeArray.Add(m_LabelFont.SizeInPoints * 0.013888888888888888)
        Next
        ' the list of alignments is empty...
        If IsNothing(LineAlignmentArray) Then
            LineAlignmentArray = New ArrayList
        End If
        ' Lines without an AddLineAlignment call default to Near, which is left-aligned in the
        ' text box.
        For ItemIndex = LineAlignmentArray.Count To nbLignesParEtiquette - 1
            LineAlignmentArray.Add(StringAlignment.Near)
        Next
        ' calculate total number of pages
        If cDataMODE = enumDataMode.DataTable_Mode Then
            ' Example: 31 rows on a 3 x 10 sheet give lastRecord = 30, and calcTotalPages(31)
            ' returns 2 pages.
            TotalPages = calcTotalPages(TotalNumberOfRecords + 1)
        Else
            ' Example: arrays of 31 elements hold 30 records (elements 1 to 30), and
            ' calcTotalPages(30) on a 3 x 10 sheet returns 1 page.
            TotalPages = calcTotalPages(TotalNumberOfRecords)
        End If

        Dim RecNo As Integer = 0
        ' cPage runs from 0 to TotalPages, and only 1..TotalPages are filled. Page numbers used by
        ' the print handler and the print dialog are therefore 1-based and index cPage directly.
        ReDim cPage(TotalPages)
        Dim NoOfPages As Integer = cPage.GetUpperBound(0)

        ' initialisation du array
        For PageIndex = 1 To NoOfPages
            ' Each page gets Etiqu(NumberDown, NumberAcross), one row and one column more than the
            ' sheet has. Only indexes 0 to NumberDown - 1 and 0 to NumberAcross - 1 are filled
            ' with text below.
            ReDim cPage(PageIndex).Etiqu(NumberDown, NumberAcross)
        Next

        ' initialisation du array
        For PageIndex = 1 To NoOfPages
            For iL = 0 To cPage(PageIndex).Etiqu.GetUpperBound(0)
                For iC = 0 To cPage(PageIndex).Etiqu.GetUpperBound(1)
                    ' Line arrays get nbLignesParEtiquette + 1 slots. Only 0 to
                    ' nbLignesParEtiquette - 1 are written, and DisplayPAGE reads the same range
                    ' by stopping at the upper bound minus 1.
                    ReDim cPage(PageIndex).Etiqu(iL, iC).LStr(nbLignesParEtiquette)
                    ReDim cPage(PageIndex).Etiqu(iL, iC).LStrFont(nbLignesParEtiquette)
                    ReDim cPage(PageIndex).Etiqu(iL, iC).LStrPosLeft(nbLignesParEtiquette)
                    ReDim cPage(PageIndex).Etiqu(iL, iC).LStrPosTop(nbLignesParEtiquette)
                Next
            Next
        Next

        ' load the array
        Dim sTemp As String
        For PageIndex = 1 To NoOfPages
            Dim NoLignes As Integer = cPage(PageIndex).Etiqu.GetUpperBound(0) - 1
            Dim NoCols As Integer = cPage(PageIndex).Etiqu.GetUpperBound(1) - 1
            ' Labels are filled column by column: the row loop is inside the column loop, so
            ' consecutive records run down the first column of a sheet before moving to the next
            ' column.
            For iC = 0 To NoCols
                For iL = 0 To NoLignes
                    ' The counter advances once per label, not once per line, and carries across
                    ' pages. Labels past the last record get blank text instead of stopping the
                    ' loop, so every page is fully dimensioned.
                    recordIndex += 1
                    For iLine = 0 To cPage(PageIndex).Etiqu(iL, iC).LStr.GetUpperBound(0) - 1

                        ' track font and text
                        ' Every label gets the same font for a given line. Fonts are chosen per
                        ' line, not per record.
                        cPage(PageIndex).Etiqu(iL, iC).LStrFont(iLine) = CType(FontArray(iLine), Font)

                        ' TEXT
                        If recordIndex <= lastRecord Then
                            Select Case cDataMODE
                                Case enumDataMode.Array_Mode
                                    ' transfer records from arrays to page structure
                                    sTemp = CType(LabelArrays(iLine)(recordIndex), String) ' text
                                Case enumDataMode.DataTable_Mode
                                    ' Column iLine of the row becomes line iLine of the label. An
                                    ' empty (DBNull) cell becomes an empty line.
                                    sTemp = cObjDataTable.Rows(recordIndex).Item(iLine) & ""
                            End Select

                            'get vertical position
                            Select Case iL
                                ' Row offset example: top margin 0.5, row 2, LHeight 1, no gap and
                                ' no adjustment give 2.5 inches, stored as 250.
                                Case 0
                                    sPageY2 = MargeHaut + m_AdjustStringPositionTop
                                Case Is > 0
                                    sPageY2 = CType(MargeHaut + (iL * (LHeight + pitchHeight)) + m_AdjustStringPositionTop, Single)
                            End Select

                            'get horizontal position
                            Select Case iC
                                Case 0
                                    posCol = MargeGauche + m_AdjustStringPositionLeft
                                Case Is > 0
                                    ' Column offset example: side margin 0.19, gap 0.12, column 2
                                    ' and LWidth 2.63 give 0.19 + 0.24 + 5.26 = 5.69 inches,
                                    ' stored as 569. One gap is added for each column before
                                    ' this one.
                                    posCol = CType(MargeGauche + (iC * pitchWidth) + m_AdjustStringPositionLeft + (iC * LWidth), Single)
                            End Select
                            If iLine > 0 Then
                                For ItemIndex = 0 To iLine - 1
                                    sPageY2 = CType(sPageY2 + FontSizeArray(ItemIndex) + m_LineSpacing, Single)
                                Next
                            End If
                        Else
                            ' Labels past the last record get empty text at position (0,0), so
                            ' they draw nothing visible.
                            sTemp = ""
                            posCol = 0
                            sPageY2 = 0
                        End If
                        cPage(PageIndex).Etiqu(iL, iC).LStr(iLine) = sTemp

                        ' mapDocument works in inches and stores positions multiplied by 100, in
                        ' hundredths of an inch. That is the default page unit of the printing
                        ' Graphics, so DisplayPAGE can draw them without further scaling.
                        cPage(PageIndex).Etiqu(iL, iC).LStrPosTop(iLine) = sPageY2 * 100

                        cPage(PageIndex).Etiqu(iL, iC).LStrPosLeft(iLine) = posCol * 100
                    Next ' fin lignes par etiquette
                Next  ' fin nbre de lignes etiquettes
            Next ' fin nbre de colonnes etiquettes
        Next ' fin pages, page array definition
        ' The printer list is rebuilt on every mapDocument call.
        enumeratePrinters()
        ' set printing parameters, min and max pages
        varPrintFrom = 1
        varPrintTo = TotalPages

    End Sub

  
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

    
    ''' <summary>
    ''' The handler is attached once per instance. CurrentPage starts at 0 so the first PrintPage
    ''' call draws page 1.
    ''' </summary>
    Public Sub New()
        melretraPrintDocument.DocumentName = "MELRETRA document"
        AddHandler melretraPrintDocument.PrintPage, AddressOf melretraPrintDocument_PrintPage
        Me.CurrentPage = 0
    End Sub

    ''' <summary>
    ''' Returns the printable area's edges, measured from the physical paper edge, in hundredths of
    ''' an inch. Example: a 100 pixel offset at 600 pixels per inch gives Left = 16.67, and an 8
    ''' inch printable width gives Right = Left + 800.
    ''' </summary>
    Friend Sub GetHardMargins(ByVal hDC As IntPtr, ByRef Left As Single, ByRef Top As Single, ByRef Right As Single, ByRef Bottom As Single)
        Dim x, y, widthInches, heightInches, ox, oy As Single
        ox = Convert.ToSingle(GetDeviceCaps(hDC, PHYSICALOFFSETX))
        oy = Convert.ToSingle(GetDeviceCaps(hDC, PHYSICALOFFSETY))

        x = Convert.ToSingle(GetDeviceCaps(hDC, HORZRES))
        y = Convert.ToSingle(GetDeviceCaps(hDC, VERTRES))

        ' The printable width and height in inches, millimetres / 25.4: 203.2 mm gives 8.
        widthInches = Convert.ToSingle(GetDeviceCaps(hDC, HORZSIZE)) / 25.4F
        heightInches = Convert.ToSingle(GetDeviceCaps(hDC, VERTSIZE)) / 25.4F

        Dim PIXELSPERxINCH, PIXELSPERyINCH As Single
        ' Pixels across the printable area divided by its width in inches gives pixels per inch.
        PIXELSPERxINCH = x / widthInches
        PIXELSPERyINCH = y / heightInches

        Left = ox / PIXELSPERxINCH * 100
        Top = oy / PIXELSPERyINCH * 100
        Bottom = Top + (heightInches * 100)
        Right = Left + (widthInches * 100)

    End Sub

End Class
