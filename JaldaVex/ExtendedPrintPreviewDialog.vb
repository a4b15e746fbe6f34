Option Strict On
Option Explicit On 
Imports System.Drawing.Printing
Imports System.Windows.Forms.PrintPreviewDialog
Imports System.ComponentModel 'pour IContainer
Imports System.Reflection
''' <summary>
''' Print preview built on PrintPreviewDialog. Its private toolbar, page counter, page label,
''' close button, context menu and preview control are reached by reflection. Title, page words,
''' colours, icon and start-up zoom come from the LabelPrinter held in classeTampon.
''' </summary>
Friend Class ExtendedPrintPreviewDialog
       Inherits System.Windows.Forms.PrintPreviewDialog

       'mesureF mesure les dimensions de différents morceaux de texte à afficher
       Friend mesureF As SizeF
       'cdataMODE caractérise la provenance des données en entrée : Array ou DataTable
       Friend cDataMODE As enumDataMode
       'printMode caractérise le mode d'impression demandé : Preview ou Printer
       Friend printMode As ePrintMode
       'Previewdlg1 est la variable globale permettant d'imprimer en l'absence de Form Previewdlg = sort du mode preview
       Friend PreviewDLG As ExtendedPrintPreviewDialog
       'tmpBool est une variable utilisée pour le traitement des dlignes blanches
       Friend tmpBool As Boolean
       'cGrisPale in booléen qui permet de savoir si on utilise une couleur "grise pâle standard" ou une couleurdéfinie en propriété
       Friend cGrisPale As Boolean

       ' P,I,J,K,L representent les X et Y de chaque label et leur tailles
       Friend P As Integer
       Friend I As Integer
       Friend J As Integer
       Friend K As Integer
       Friend L As Integer
       ' testWidth et testHeight et StrSize sont utilisés pour mesurer chaque bout de texte
       ' pour vérifier que le texte ne dépasse pas des rectangles dans lesquels
       ' il est compris
       Friend testWidth As Single
       Friend testHeight As Single
       Friend StrSize As SizeF
       Friend cCurrentPage As Integer
       Private compteLignes As Integer = 0
       Dim TP, TI, TJ, TK, TL, TN As Integer
       Friend TotalPages As Integer = 1
       Friend PageNo As Integer
       Friend iPages As Integer
       Friend TopMargin As Double
       Friend SideMargin As Double
       Friend RightMargin As Double
       Friend BottomMargin As Double
       Friend tmpFacteur As Single
       Friend GridRect As cRect
       'Déclaration des variables publiques globales pour contrôler les étiquettes
       'Premier jeu taille / dimension des labels
       Friend MargeHaut As Single ' Marge du haut de la feuille
       Friend MargeGauche As Single ' Marge de gauche de la feuille
       Friend nbHorPitch As Integer ' Nombre de labels qui peuvent tenir horizontalement sur la feuille lors d'une impression
       Friend LargeurPitch As Single ' Pitch horizontal entre chaque label
       Friend HauteurPitch As Single ' Pitch vertical entre chaque label
       Friend nbVertPitch As Integer ' Nombre de labels qui peuvent tenir verticalement sur la feuille lors d'une impression
       Friend LargeurTotale As Single ' Largeur totale de la feuille
       Friend HauteurTotale As Single ' Hauteur totale de la feuille
       Friend resteLabels As Integer ' permet de stocker l'info concernant les labels pouvant rester dans le jeu
       'Deuxième jeu pour paramétrer le nombre de lignes des étiquettes
       Friend nbLignesHorizontales As Integer
       Friend nbLignesVerticales As Integer
       Friend VertPitch As Double 'Line spacing (buffer for VBVertPitch allowing zeros after the decimal point)
       Friend HorPitch As Double 'Column spacing (buffer for VBHorPitch)
       Friend LHeight As Double 'Height of each label (buffer for VBLabelHeight)
       Friend LWidth As Double 'Width of each label (buffer for VBLabelWidth)
       Friend NumberAcross As Integer 'Number of columns of labels
       Friend NumberDown As Integer 'Number of rows of labels
       Friend nbLignesVer As Integer 'Nb lignes à imprimer verticalement
       Friend nbLignesHor As Integer 'Nb lignes à imprimer horizontalement
       Friend nbPasHor As Integer 'Nombre de pas horizontaux pour l'impression du jeu
       Friend nbPasVer As Integer 'Nombre de pas verticaux pour l'impression du jeu
       Friend separe As Boolean 'Separe les lignes car certains jeux ont toutes les 
       'lignes collées et d'autres espacées
       Friend Varvides As Integer 'Calcul du nombre de lignes vides nécessaires pour faire
       'une étiquette complète dans certains jeux de labels
       Friend HauteurCaracPouces As Double 'Hauteur du caractère de la Font choisie 
       Friend nblignesmaxEtiqu As Integer 'Calcul du nombre maximum de lignes faisant entrer 
       'la Font de caractère dans les étiquettes pour re-déterminer le nombre d'étiquettes par
       'page automatiquement
       Friend TotalNumberOfRecords As Integer 'Contient le nombre d'entrées dans le tableau 
       'à imprimer pour calcul du nombre d'étiquettes restant
       Friend ligne1 As Single 'Variable de décallage du prochain début de ligne de texte
       Friend col1 As Single 'Variable de décallage de prochaine colonne.
       Friend nbEtiquPage As Integer 'nb d'étiquettes par page
       Friend nbCol As Integer 'nb de colonne d'étiquettes par page
       Friend nbPages As Integer 'Permet de connaître le nb de pages total 
       'nécessaire à l'impression de la liste d'étiquettes
       Friend TotListe As Long 'Variable de stockage du nombre d'étiquettes
       'sont déclarées comme public ici afin qu'il n'y ait plus à retourner ces valeurs
       'à la fonction IndivSeparation
       Friend debutTextegauche As Single ' contient la marge de gauche du texte
       'pour une augmentation de la marge GAUCHE
       Friend margeTexte As Single 'marge pour avoir une étiquette visuellement séparée du bord
       Friend debutTexteHaut As Single 'idem marge haut.
       Friend ajustHaut As Single 'marge de réajustement vertical du haut
       'sert ici à corriger le déplacement d'une marge haut ajustée
       Friend sautLigne As Single 'évite de devoir recalculer selon le type de police la valeur du saut de ligne
       Friend sautEtiqu As Single 'idem pour un saut à la prochaine étiquette
       Friend sautCol As Single 'et encore pour l'étiquette d'à côté
       Friend compteCol As Integer 'composte le nombre de colonnes dans le jeu
       Friend sautPage As Integer 'Saut de page vertical entre la première étiquette et l'étiquette sur la page suivante
       Friend nouvellePage As Boolean 'Vaut True si le saut de page a été effectué,sinon vaut false
       Friend nbLignesParEtiquette As Integer 'Etiquette sur XX lignes horizontalement
       Friend cObjDataTable As System.Data.DataTable
       Friend Ajout As Integer 'variable d'ajout permettant de corriger erreur d'amener impression des lignes pour certaines pages
       Friend varLbound As Long 'Variable stockant la plus petite valeur du Tableau de valeurs à imprimer
       Friend varUbound As Long 'Variable stockant la plus grande valeur du Tableau de valeurs à imprimer
       Friend selectedPage As Long ' Variable qui stocke la page sélectionnée pour imprimer dans combotoolbar
       Friend PrintersList As String() 'tableau listant les imprimantes disponibles
       Friend varPrintFrom As Integer 'Variables locales de stockage
       Friend varPrintTo As Integer ' des plage d'impression
       Friend varNumCopies As Integer 'et du nombre de copies à imprimer
       Friend gTopMargin As Single
       Friend gSideMargin As Single
       Friend gVertPitch As Single 'VertPitch hauteur individuelle des étiquettes (pouces) 
       Friend gHorPitch As Single 'HorPitch largeur individuelle des étiquettes (pouces) 
       Friend gLHeight As Single
       Friend gLWidth As Single
       Friend padX As String = "##" 'Permet de retirer les 00 de chaque mesure 1.00 devient 1.
       ''' <summary>
       ''' Created up front so the constructor can read the page words before utiliseUC supplies
       ''' the caller's instance.
       ''' </summary>
       Friend classeTampon As New LabelPrinter
       Dim m_passePrintDoc As String
       Private WithEvents numUpDown As NumericUpDown
       Private fnt As Font
       Private mSize As Size
       Private Const indPrintButton As Long = 0
       Private WithEvents btnClose As Button
       Private WithEvents lblPAGE As Label
       Private WithEvents toolB As ToolBar
       Private WithEvents prvCtl As PrintPreviewControl
       Private WithEvents mMenu As ContextMenu
       Private WithEvents SubMenuOnePage As MenuItem = New MenuItem
       Private WithEvents SubMenuTwoPages As MenuItem = New MenuItem
       Private WithEvents SubMenuThreePages As MenuItem = New MenuItem
       Private WithEvents SubMenuFourPages As MenuItem = New MenuItem
       Private WithEvents SubMenuSixPages As MenuItem = New MenuItem
       Public Sub New()
           MyBase.New()

           InitializeComponent()
           'Vars
           prvCtl = GetPreviewControl()
           btnClose = GetCloseButton()
           btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Standard
           numUpDown = GetNumUpDown()
           numUpDown.Dock = DockStyle.None
           numUpDown.Width = 64
           numUpDown.TextAlign = HorizontalAlignment.Center
           numUpDown.Font = New System.Drawing.Font(numUpDown.Font.Name, 10, FontStyle.Bold)
           With Me
               'pageNumberWord
               lblPAGE = GetPageNumberLabelPAGEword()
               ' Placeholder only; Load replaces it with the full page text.
               lblPAGE.Text = classeTampon.PageNumberLabelPAGEword + classeTampon.PageNumberLabelOFword
               toolB = GetToolBar()
               toolB.AutoSize = True
               ' ImageList1 is created in InitializeComponent, which must run before this line.
               toolB.ImageList = ImageList1

               'hide last separator
               toolB.Buttons(toolB.Buttons.Count - 1).Tag = "tag"
               toolB.Buttons(toolB.Buttons.Count - 1).Visible = False
               toolB.Buttons(toolB.Buttons.Count - 1).Enabled = False
               ' These indexes, and those in toolB_ButtonClick, count positions in the base
               ' toolbar. Load appends its buttons after them, so existing indexes are not
               ' shifted.
               toolB.Buttons(7).Visible = False
               toolB.Buttons(8).Visible = True
               'Add tooltips text to Toolbar buttons
               toolB.Buttons(indPrintButton).ToolTipText = "Print"


               '"UI for pages format"
               mMenu = GetContextMenu()
               'Add single page submenu
               SubMenuOnePage.Text = "One page"
               mMenu.MenuItems.Add(SubMenuOnePage)
               ' Buttons 3 to 6 reuse the menu text as tooltips, and the same indexes select the
               ' layouts in toolB_ButtonClick.
               toolB.Buttons(3).ToolTipText = SubMenuOnePage.Text
               'Add two pages submenu
               SubMenuTwoPages.Text = "Two pages"
               mMenu.MenuItems.Add(SubMenuTwoPages)
               toolB.Buttons(4).ToolTipText = SubMenuTwoPages.Text

               'Add Three pages submenu
               SubMenuThreePages.Text = "Three pages"
               mMenu.MenuItems.Add(SubMenuThreePages)
               toolB.Buttons(5).ToolTipText = SubMenuThreePages.Text
               'Add four pages submenu
               SubMenuFourPages.Text = "Four pages"
               mMenu.MenuItems.Add(SubMenuFourPages)
               toolB.Buttons(6).ToolTipText = SubMenuFourPages.Text
           End With

       End Sub
       ' PrintPreviewDialog keeps its preview control, zoom menu and page counter in private fields,
       ' and the page label and close button inside its toolbar, its first control; there is no
       ' public way to get them.
       Private Function GetNumUpDown() As NumericUpDown
           Dim field As FieldInfo = GetType(System.Windows.Forms.PrintPreviewDialog).GetField("pageUpDown", BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.GetField)
           Return CType(field.GetValue(Me), NumericUpDown)
       End Function
       Private Function GetCloseButton() As Button
           Return CType(GetToolBar().Controls(2), Button)
       End Function
       Private Function GetPageNumberLabelPAGEword() As Label
           Return CType(GetToolBar().Controls(0), Label)
       End Function
       Private Function GetToolBar() As ToolBar
           Return CType(Me.Controls(0), ToolBar)
       End Function
       Private Function GetPreviewControl() As PrintPreviewControl
           Dim field As FieldInfo = GetType(System.Windows.Forms.PrintPreviewDialog).GetField("print_preview", BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.GetField)
           Return CType(field.GetValue(Me), PrintPreviewControl)
       End Function
       Private Function GetContextMenu() As ContextMenu
           Dim field As FieldInfo = GetType(System.Windows.Forms.PrintPreviewDialog).GetField("mag_menu", BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.GetField)
           Return CType(field.GetValue(Me), ContextMenu)
       End Function

       Private m_PreviewText As String

       Public Property PreviewText() As String
           Get
               Return m_PreviewText
           End Get
           Set(ByVal Value As String)
               ' Also pushed into classeTampon, since Load takes the window title from there.
               Me.m_PreviewText = Value
               classeTampon.PreviewText = Me.m_PreviewText
           End Set
       End Property

       Private Sub ExtendedPrintPreviewDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
           ' toolB_ButtonClick picks actions by button index (9 shows the printer dialog, 10
           ' opens page setup), so the order in which buttons are appended here decides which
           ' index each one gets. When ShowPrintDialog is False, the page-setup button takes the
           ' index the printer button would have had.
           If Me.classeTampon.ShowPrintDialog = True Then
               toolB.Buttons.Add("...")
               toolB.Buttons(toolB.Buttons.Count - 1).ImageIndex = 8
               toolB.Buttons(toolB.Buttons.Count - 1).Visible = True
               toolB.Buttons(toolB.Buttons.Count - 1).ToolTipText = "Show printer dialog"
               toolB.Buttons(indPrintButton).Visible = False
           End If

           toolB.Buttons.Add("PageSetup dlg")
           ' Added hidden, but it still takes the next index in toolB.Buttons.
           toolB.Buttons(toolB.Buttons.Count - 1).Visible = False

           'Set the page words, the preview control background color and UpDown control background color
           If Me.classeTampon.PageNumberLabelPAGEword = "" Then Me.classeTampon.PageNumberLabelPAGEword = "Page "
           If Me.classeTampon.PageNumberLabelOFword = "" Then Me.classeTampon.PageNumberLabelOFword = " of "
           prvCtl.BackColor = Me.classeTampon.PreviewBackColor
           numUpDown.BackColor = Me.classeTampon.PageCounterBackColor
           'Change the preview form icon to ours
           If Me.classeTampon.PreviewIconPath <> "" Then
               ' The Icon constructor reads the file at once, so a missing or unreadable path
               ' throws during Load.
               Dim nwIcon As New Icon(Me.classeTampon.PreviewIconPath)
               Me.Icon = nwIcon
           End If
           Me.Text = Me.classeTampon.PreviewText

           ' Space(1) is added on top of the words' own spaces: "Page " and " of " with 3 pages
           ' give "Page  1  of  3".
           lblPAGE.Text = classeTampon.PageNumberLabelPAGEword & Space(1) & "1" & Space(1) & classeTampon.PageNumberLabelOFword & Space(1) & CStr(classeTampon.TotalPages)

           ' set startup zoom
           Select Case Me.classeTampon.ZoomStartUp
               Case LabelPrinter.clsEnumZoom._Auto
                   uncheckOtherDropDownMenus(0)
                   prvCtl.AutoZoom = True

               Case LabelPrinter.clsEnumZoom._500percent
                   uncheckOtherDropDownMenus(1)
                   prvCtl.AutoZoom = False
                   prvCtl.Zoom = 5

               Case LabelPrinter.clsEnumZoom._200percent
                   uncheckOtherDropDownMenus(2)
                   prvCtl.AutoZoom = False
                   prvCtl.Zoom = 2

               Case LabelPrinter.clsEnumZoom._150percent
                   uncheckOtherDropDownMenus(3)
                   prvCtl.AutoZoom = False
                   prvCtl.Zoom = 1.5

               Case LabelPrinter.clsEnumZoom._100percent
                   uncheckOtherDropDownMenus(4)
                   prvCtl.AutoZoom = False
                   prvCtl.Zoom = 1.0

               Case LabelPrinter.clsEnumZoom._75percent
                   uncheckOtherDropDownMenus(5)
                   prvCtl.AutoZoom = False
                   prvCtl.Zoom = 0.75

               Case LabelPrinter.clsEnumZoom._50percent
                   uncheckOtherDropDownMenus(6)
                   prvCtl.AutoZoom = False
                   prvCtl.Zoom = 0.5

               Case LabelPrinter.clsEnumZoom._25percent
                   uncheckOtherDropDownMenus(7)
                   prvCtl.AutoZoom = False
                   prvCtl.Zoom = 0.25

               Case LabelPrinter.clsEnumZoom._10percent
                   uncheckOtherDropDownMenus(8)
                   prvCtl.AutoZoom = False
                   prvCtl.Zoom = 0.1

               Case LabelPrinter.clsEnumZoom._12pt5percent
                   prvCtl.AutoZoom = False
                   prvCtl.Zoom = 0.125

           End Select

       End Sub
       Private Sub btnClose_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnClose.Paint

       End Sub

       Private Sub lblPAGE_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles lblPAGE.Paint
           ' WORKAROUND A BUG, setting NumricUpDown to left if a page number gets to > 2 digits 
           Dim tmpstring As String = classeTampon.PageNumberLabelPAGEword & Space(1) & "1" & Space(1) & classeTampon.PageNumberLabelOFword & Space(1) & CStr(TotalPages)
           ' The width is measured from page "1" and this dialog's own TotalPages, plus the "XX"
           ' padding from MeasureStringBTN, so it does not grow with the current page number.
           mesureF = MeasureStringBTN(tmpstring, lblPAGE.Font, e)
           Me.lblPAGE.Width = CInt(mesureF.Width)
           ' This is the same placement as in Resize. With a 64-pixel counter, the counter starts
           ' 96 pixels from the form's right edge, and the label ends where the counter starts.
           numUpDown.Left = Me.Width - CInt(1.5 * numUpDown.Width)
           lblPAGE.BackColor = Color.Transparent
           lblPAGE.Dock = DockStyle.None
           lblPAGE.Left = numUpDown.Left - lblPAGE.Width
           lblPAGE.Top = numUpDown.Top
           lblPAGE.Anchor = AnchorStyles.Right
       End Sub
       ''' <summary>
       ''' The label follows the counter: value 2 with 5 pages gives "Page  2  of  5".
       ''' </summary>
       Private Sub numUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numUpDown.ValueChanged
           lblPAGE.Text = classeTampon.PageNumberLabelPAGEword & Space(1) & CStr(numUpDown.Value) & Space(1) & classeTampon.PageNumberLabelOFword & Space(1) & CStr(classeTampon.TotalPages)
       End Sub
       Private Sub toolB_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles toolB.ButtonClick
           ' Cases 3 to 6 repeat the context-menu handlers below, so a change to one layout must
           ' be made in both places. Indexes with no Case do nothing.
           Select Case toolB.Buttons.IndexOf(e.Button)
               Case indPrintButton
                   ' PrintPreviewDialog's own print button does not print on this host, so the whole
                   ' document goes to the default printer from here.
                   Me.classeTampon.printMode = LabelPrinter.ePrintMode.modePrinter
                   Me.Document.PrintController = New StandardPrintController
                   Me.Document.Print()
               Case 3
                   uncheckOtherMenus(mMenu, 9)
                   prvCtl.Columns = 1
                   prvCtl.Rows = 1
                   prvCtl.AutoZoom = True
                   SubMenuOnePage.Checked = True
               Case 4
                   uncheckOtherMenus(mMenu, 10)
                   prvCtl.Columns = 2
                   prvCtl.Rows = 1
                   prvCtl.AutoZoom = True
                   SubMenuTwoPages.Checked = True
               Case 5
                   uncheckOtherMenus(mMenu, 11)
                   prvCtl.Columns = 3
                   prvCtl.Rows = 1
                   prvCtl.AutoZoom = True
                   SubMenuThreePages.Checked = True
               Case 6
                   uncheckOtherMenus(mMenu, 12)
                   prvCtl.Columns = 2
                   prvCtl.Rows = 2
                   prvCtl.AutoZoom = True
                   SubMenuFourPages.Checked = True
               Case 9
                   PrinterDialog.Document = Me.Document
                   PrinterDialog.AllowPrintToFile = False
                   PrinterDialog.AllowSomePages = True
                   PrinterDialog.PrinterSettings.FromPage = 1
                   PrinterDialog.PrinterSettings.ToPage = Me.classeTampon.cPage.GetUpperBound(0)
                   PrinterDialog.PrinterSettings.PrintRange = Printing.PrintRange.SomePages
                   Dim resMYDLG As DialogResult = PrinterDialog.ShowDialog()
                   ' FromPage and ToPage are copied into classeTampon whichever button closes the
                   ' dialog; only OK switches to printer mode and prints.
                   classeTampon.varPrintFrom = PrinterDialog.PrinterSettings.FromPage
                   classeTampon.varPrintTo = PrinterDialog.PrinterSettings.ToPage
                   If resMYDLG = DialogResult.OK Then
                       Me.classeTampon.printMode = LabelPrinter.ePrintMode.modePrinter
                       ' CurrentPage starts one below the first requested page, so FromPage 3
                       ' sets CurrentPage 2. printMode is set before this point, so it is already
                       ' modePrinter when Print() begins.
                       Me.classeTampon.CurrentPage = classeTampon.varPrintFrom - 1
                       ' The preview leaves its own controller on the document; printing needs a
                       ' printer's.
                       PrinterDialog.Document.PrintController = New StandardPrintController
                       PrinterDialog.Document.Print()
                   End If
               Case 10
                   prePageSetup()
           End Select
       End Sub
       Private Sub SubMenuOnePage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SubMenuOnePage.Click
           uncheckOtherMenus(mMenu, 9)
           prvCtl.Columns = 1
           prvCtl.Rows = 1
           prvCtl.AutoZoom = True
           SubMenuOnePage.Checked = True
       End Sub
       Private Sub SubMenuTwoPages_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SubMenuTwoPages.Click
           uncheckOtherMenus(mMenu, 10)
           prvCtl.Columns = 2
           prvCtl.Rows = 1
           prvCtl.AutoZoom = True
           SubMenuTwoPages.Checked = True
       End Sub
       Private Sub SubMenuThreePages_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SubMenuThreePages.Click
           uncheckOtherMenus(mMenu, 11)
           prvCtl.Columns = 3
           prvCtl.Rows = 1
           prvCtl.AutoZoom = True
           SubMenuThreePages.Checked = True
       End Sub
       Private Sub SubMenuFourPages_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SubMenuFourPages.Click
           uncheckOtherMenus(mMenu, 12)
           prvCtl.Columns = 2
           prvCtl.Rows = 2
           prvCtl.AutoZoom = True
           SubMenuFourPages.Checked = True
       End Sub
       Private Sub SubMenuSixPages_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SubMenuSixPages.Click
           uncheckOtherMenus(mMenu, 13)
           prvCtl.Columns = 3
           prvCtl.Rows = 2
           prvCtl.AutoZoom = True
           SubMenuSixPages.Checked = True
       End Sub
       Private Sub ExtendedPrintPreviewDialog_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
           btnClose.Location = classeTampon.centerCtl(Me, btnClose, True, False)
           ' A form width of 800 gives Left 704. Top is fixed at 18 pixels.
           numUpDown.Left = Me.Width - CInt(1.5 * numUpDown.Width)
           numUpDown.Top = 18
           lblPAGE.BackColor = Color.Transparent
           lblPAGE.Dock = DockStyle.None
           lblPAGE.Left = numUpDown.Left - lblPAGE.Width
           lblPAGE.Top = numUpDown.Top
           lblPAGE.Anchor = AnchorStyles.Right
           btnClose.Visible = False
       End Sub
       'Pre PageSetup function
       Private Sub prePageSetup()
           'Create Margins object and set left/right margins
           'and page width according to printer supported papersize
           'Default landscape page is Letter size 11
           Dim defaultMargins As Margins
           Dim marginBottom As Integer
           Dim marginRight As Integer
           Dim PaperSz As System.Drawing.Printing.PaperSize
           Dim paperIndex As Integer
           ' Every paper whose name starts with "Letter" overwrites the choice, so the last such
           ' entry in PaperSizes wins. With no match the paper size is left as it was.
           ' Strings.Left returns shorter names whole, so short names do not throw.
           For Each PaperSz In Me.Document.PrinterSettings.PaperSizes
               If Strings.Left(PaperSz.PaperName, Len("Letter")) = "Letter" Then
                   ' paperIndex counts the loop position, so Item(paperIndex) is the same entry
                   ' as PaperSz.
                   Me.Document.DefaultPageSettings.PaperSize = Me.Document.PrinterSettings.PaperSizes.Item(paperIndex)
               End If
               paperIndex = paperIndex + 1
           Next

           Dim tmpLeft As Integer
           Dim tmpTop As Integer
           ' Margins are in hundredths of an inch: SideMargin 0.5 gives 50 and TopMargin 0.75
           ' gives 75.
           tmpLeft = CInt(Me.SideMargin * 100)
           tmpTop = CInt(Me.TopMargin * 100)
           marginRight = tmpLeft
           marginBottom = tmpTop
           defaultMargins = New Margins(tmpLeft, tmpTop, tmpLeft, tmpTop)
           Me.Document.DefaultPageSettings.Margins = defaultMargins
           'Set the margins
           Me.Document.DefaultPageSettings.Margins.Left = tmpLeft
           Me.Document.DefaultPageSettings.Margins.Top = tmpTop
           Me.Document.DefaultPageSettings.Margins.Right = marginRight
           Me.Document.DefaultPageSettings.Margins.Bottom = marginBottom
           Me.PgsupDlg1.AllowOrientation = True
           ' The Letter paper and margins are written to the document before the dialog opens, so
           ' Cancel keeps them. Only OK replaces DefaultPageSettings with the dialog's copy.
           Me.PgsupDlg1.PrinterSettings = Me.Document.PrinterSettings
           ' Initialize the PageSetupDialog1 defaults 
           Me.PgsupDlg1.PageSettings = Me.Document.DefaultPageSettings

           ' Display the dialog 
           If Me.PgsupDlg1.ShowDialog(Me) = DialogResult.OK Then

               ' Get the user's settings
               Me.Document.DefaultPageSettings = Me.PgsupDlg1.PageSettings
           End If

       End Sub
       'uncheck every UI Dropdown menu except the one clicked on the keep position
       Private Sub uncheckOtherDropDownMenus(ByVal keep As Integer)
           Dim menuIndex As Integer
           ' toolB.Buttons(1) must carry a DropDownMenu, and keep must lie inside its item range,
           ' or MenuItems(keep) throws.
           For menuIndex = 0 To toolB.Buttons(1).DropDownMenu.MenuItems.Count - 1
               toolB.Buttons(1).DropDownMenu.MenuItems(menuIndex).Checked = False
           Next
           toolB.Buttons(1).DropDownMenu.MenuItems(keep).Checked = True
       End Sub
       Private Sub ExtendedPrintPreviewDialog_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
       End Sub
       Private Sub prvCtl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles prvCtl.Click
           ' Do nothing
       End Sub
       ''' <summary>
       ''' Replaces the whole LabelPrinter. PreviewText writes into whichever instance is held at
       ''' the time, so a title set before this call is lost. Passing Nothing makes Load throw on
       ''' its first classeTampon access.
       ''' </summary>
       Public Sub utiliseUC(ByVal printer As LabelPrinter)
           Me.classeTampon = printer
       End Sub
       Public Function MeasureStringBTN(ByVal strBTNtext As String, ByVal btnFont As Font, ByVal locE As System.Windows.Forms.PaintEventArgs) As SizeF
           'cette fonction permet de définir la taille d'un bouton ou tout autre control
           'recevant du texte et dont la taille doit être modifiables en fonction de la 
           'Font choisie ou de tout autre paramétre local. L' objet resultat change
           'selon le control choisi en utilisation et selon la Font choisie.
           'put the initial string in a temporary variable so an extra blank can be added for margin at the end
           Dim tmpStr As String = strBTNtext & "XX"
           Dim tmpSize As SizeF
           tmpSize = locE.Graphics.MeasureString(tmpStr, btnFont)
           'directly transfer the width ; but adds 3 to the height argument to be sure the button will display the whole Font
           MeasureStringBTN.Height = tmpSize.Height + 3
           MeasureStringBTN.Width = tmpSize.Width
       End Function
       Public Function centerCtl(ByVal Cntr As ContainerControl, ByVal Ctl As System.Windows.Forms.Control, ByVal horizontal As Boolean, ByVal vertical As Boolean) As System.Drawing.Point
           Dim CP As New System.Drawing.Point
           Return CP
       End Function
       ''' <summary>
       ''' keep is compared with MenuItem.Index, the item's position in ctxtMenu. The layout
       ''' handlers pass 9 to 13 for the items appended in the constructor, so those numbers hold
       ''' only while the base menu keeps the same number of items ahead of them. The kept item is
       ''' not checked here; each caller sets it afterwards.
       ''' </summary>
       Public Sub uncheckOtherMenus(ByRef ctxtMenu As ContextMenu, ByVal keep As Integer)
           Dim tmpMenuItem As MenuItem
           For Each tmpMenuItem In ctxtMenu.MenuItems
               If tmpMenuItem.Index <> keep Then
                   tmpMenuItem.Checked = False
               End If
           Next
       End Sub
       'Cette énumération permet de savoir si l'on se trouve en mode
       'd'impression d'étiquettes, de listview, de FlexGrid, ou de RichTextbox
       Public Enum eMode
           modePrintLabels
           modeFlexGrid
           modeListview
           modeRTFprint
           modeMailMerge
           modeDataGridPrint
           modeDBGridPrint
       End Enum
       'Cette énumération permet de savoir si l'on se trouve en mode d'impression 
       Public Enum ePrintMode
           ''' <summary>
           ''' The values are 50 and 10, not 0 and 1, so compare against the members rather than
           ''' numbers.
           ''' </summary>
           modePrinter = 50
           modePreview = 10
       End Enum
       'Cette énumération permet de savoir si l'on travaille avec un tableau 
       'La DataTable du Form1 alimente les tableaux  
       Public Enum enumDataMode
           Array_Mode = 0
           DataTable_Mode = 1
       End Enum
       'Cette énumération permet de connaître le zoom désiré par l'utilisateur
       'facilement lors de la sélection des zooms dans la Toolbar de l'aperçu
       Public Enum enumZoom
           ''' <summary>
           ''' Each value is the zoom in percent, so the preview factor is the value divided by
           ''' 100; _Auto is 0.
           ''' </summary>
           _Auto = 0
           _500percent = 500
           _200percent = 200
           _150percent = 150
           _100percent = 100
           Percent75 = 75
           Percent50 = 50
           Percent25 = 25
           Percent10 = 10
       End Enum
       Structure cRect
           Dim cTop As Single
           Dim cLeft As Single
           Dim cRight As Single
           Dim cBottom As Single
       End Structure
   End Class
