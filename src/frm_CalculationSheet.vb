''' <summary>
''' Shows a multi-page sheet held by MyNote as one tall scrolling strip, and prints it. On load, the
''' option and summary menus are built and the page height is measured: each page is an A4-shaped
''' block whose height is RAPPORTA4 times the picture width. The scroll bar value is a pixel offset
''' into that strip. GestionScroll turns this offset into the current page index, the top offset of
''' that page and whether a second page shows, then has MyNote.DrawPage repaint. Printing reuses
''' indPageEncours as its cursor over the chosen range and repeats that range once per copy.
''' </summary>
Public Class frm_CalculationSheet
    ''' <summary>
    ''' Zero-based index of the first visible page; during printing it is the index of the page
    ''' being printed.
    ''' </summary>
    Dim indPageEncours As Integer
    Dim nbPages As Integer
    ''' <summary>
    ''' Height in pixels of one page at the current picture width.
    ''' </summary>
    Dim pageLength As Double
    Dim NDCLength As Double
    Dim IsDeuxPages As Boolean = False 'Ind dire si on peut afficher une 2e page
    ''' <summary>
    ''' Offset of the current page's top from the picture's top; it is zero or negative, because the
    ''' page starts at or above the scroll position.
    ''' </summary>
    Public YTopPageEncours As Double
    ''' <summary>
    ''' Height-to-width ratio of an A4 sheet (297 / 210).
    ''' </summary>
    Const RAPPORTA4 As Double = 1.4142857142857144
    ''' <summary>
    ''' Zero-based page index of each summary title, filled by MyNote.GetTitles and read by
    ''' GestionSummary.
    ''' </summary>
    Private PageTitre() As Integer 'Table des pages contenant les titres
    Private tabOptions() As String 'Table des options d'affichage
    Dim IsFirstPage As Boolean = True
    ''' <summary>
    ''' Copies already sent in the running print job, compared with nbCopiesDemandees in
    ''' PrintDocument_PrintPage.
    ''' </summary>
    Dim nbCopies As Integer
    Dim nbCopiesDemandees As Integer
    Dim myBrush As New SolidBrush(Color.Black)
    Private Sub GestionLangue()
        Dim tabtext As Dictionary(Of String, String)

        tabtext = Dictionnaire(Langue)

        '===========================
        'Initialisation des labels
        '===========================
        ' Index 0 is the summary view and index 1 the detailed view; the index is the value stored
        ' in NiveauNDC. Sized before the labels, so that a missing one leaves its option blank.
        ReDim tabOptions(1)
        ' A missing key raises an exception and ends this block, so the labels after it keep their
        ' designer text.
        Try
            Me.Text = tabtext("CALSHEET")
            btn_Close.ToolTipText = tabtext("CLOSE")
            btn_FirstPage.ToolTipText = tabtext("FIRST")
            btn_PreviousPage.ToolTipText = tabtext("PREVIOUS")
            btn_NextPage.ToolTipText = tabtext("NEXT")
            btn_LastPage.ToolTipText = tabtext("LAST")
            btn_Print.ToolTipText = tabtext("PRINT")
            btn_Summary.Text = tabtext("SUMMARY")
            btn_Options.Text = tabtext("OPTIONS")

            tabOptions(0) = tabtext("SYNTHESIS")
            tabOptions(1) = tabtext("DETAILED")
            Catch ex As Exception
        End Try

        tabtext.Clear()

    End Sub

    Private Sub InitialiseWindow()
        '=========================
        'Initialisation fenetre 
        '=========================
        Me.Top = 0
        Me.Height = SystemInformation.WorkingArea.Height
        '=========================
        'Gestion des options
        '=========================
        Dim tstitre As ToolStripMenuItem
        ' One checkable item per display option; only the item whose index equals NiveauNDC starts
        ' checked.
        For i = 0 To tabOptions.GetUpperBound(0)
            tstitre = New ToolStripMenuItem(tabOptions(i))
            tstitre.CheckOnClick = True
            tstitre.Checked = (i = NiveauNDC)
            AddHandler tstitre.Click, AddressOf Options_Click
            btn_Options.DropDownItems.Add(tstitre)
        Next
        ' NiveauNDC must be 0 or 1 here, or the lookup throws.
        status_Detail.Text = tabOptions(NiveauNDC)

        '=========================
        'Initialisation ECRAN
        '=========================
        Using g = img_CalculationSheet.CreateGraphics()
            ' The page count depends on the drawing width, so it is measured with screen graphics
            ' before GestionObjets reads NombrePages.
            MyNote.InitialisationAffichage(g, img_CalculationSheet.Width) 'Initialise l'ecran pour le calcul du nombre de pages
        End Using

        '=========================
        'Initialisation Scroll et variables globales 
        '=========================
        GestionObjets()
        '=========================
        'Gestion summary list
        '=========================
        btn_Summary.DropDownItems.Clear()
        ActiveSummary()
    End Sub
    Private Sub GestionObjets()
        'Decoupage de l'ecran en ndc
        nbPages = MyNote.NombrePages

        ' With a width of 700, a page is about 990 pixels high, and 3 pages give a strip of 2970.
        pageLength = RAPPORTA4 * img_CalculationSheet.Width 'Largeur d'une page
        NDCLength = nbPages * pageLength 'Longueur du ndc

        ' The strip length minus the visible height, so the largest offset puts the last page's
        ' bottom at the picture's bottom; for example 2970 - 800 = 2170. Setting it also resets
        ' the view to the top.
        ScrollNDC.Maximum = MyNote.NombrePages * RAPPORTA4 * img_CalculationSheet.Width - img_CalculationSheet.Height
        ScrollNDC.Value = 0
        ' One fifth of a page's share of the range: 2170 / 3 / 5 ≈ 144.7 becomes 145, and
        ' SmallChange 72.5 becomes 72.
        ScrollNDC.LargeChange = ScrollNDC.Maximum / MyNote.NombrePages / 5
        ScrollNDC.SmallChange = ScrollNDC.LargeChange / 2
    End Sub
    Private Sub frm_CalculationSheet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The option labels filled here are used by InitialiseWindow, so this order is required.
        GestionLangue()
        InitialiseWindow()
    End Sub
    Private Sub ActiveSummary()
        Dim tabtitre() As String
        Dim tabNiveau() As Integer
        ' Empty arrays that GetTitles refills; max receives how many entries are valid.
        ReDim tabtitre(-1)
        ReDim tabNiveau(-1)
        'Recupere titre/niveau des titres de l'Etude Technico-Economique
        Dim max As Integer
        MyNote.GetTitles(tabtitre, tabNiveau, PageTitre, max)

        Dim tstitre As ToolStripMenuItem
        For i = 0 To max - 1
            If tabNiveau(i) = 1 Then
                ' Level-1 titles are upper-cased, and deeper levels are indented with dashes.
                tstitre = New ToolStripMenuItem(tabtitre(i).ToUpper)
            Else
                tstitre = New ToolStripMenuItem("-- " & tabtitre(i))
            End If
            ' The name carries the title index, such as "S07", which GestionSummary parses back.
            tstitre.Name = "S" & Format(i, "00")
            AddHandler tstitre.Click, AddressOf GestionSummary
            ' Only levels 1 and 2 are added to the menu; items for other levels are built but
            ' never shown.
            Select Case tabNiveau(i)
                Case 1
                    btn_Summary.DropDownItems.AddRange(New ToolStripItem() {tstitre})
                Case 2
                    btn_Summary.DropDownItems.AddRange(New ToolStripItem() {tstitre})
                Case Else

            End Select

        Next
    End Sub
    Private Sub GestionClickBarreOutils(sender As Object, e As EventArgs) Handles btn_Close.Click, btn_FirstPage.Click, btn_PreviousPage.Click, btn_NextPage.Click, btn_LastPage.Click, btn_Print.Click, CtrlP.Click
        'Gestion clicks barre outils navigation
        Dim scrollvalue As Single = ScrollNDC.Value
        ' The sender's name is matched late-bound, so Ctrl+P and the print button take the same
        ' branch.
        Select Case sender.name
            Case btn_Close.Name
                Me.Close()
            Case btn_FirstPage.Name 'Debut
                ScrollNDC.Value = 0
                GestionScroll()
            Case btn_PreviousPage.Name 'Page precedente
                ' Steps by one page length and is clamped to the scroll range.
                scrollvalue -= pageLength
                scrollvalue = Math.Max(scrollvalue, ScrollNDC.Minimum)
                ScrollNDC.Value = scrollvalue
                GestionScroll()
            Case btn_NextPage.Name 'Page suivante
                scrollvalue += pageLength
                scrollvalue = Math.Min(scrollvalue, ScrollNDC.Maximum)
                ScrollNDC.Value = scrollvalue
                GestionScroll()
            Case btn_LastPage.Name
                ' The top of the last page; with 3 pages of 990 pixels this is 1980.
                ScrollNDC.Value = (nbPages - 1) * pageLength
                GestionScroll()
            Case btn_Print.Name, CtrlP.Name 'Imprimer
                GestionImprimer()
        End Select
    End Sub
    ''' <summary>
    ''' Unchecks every option item; the clicked one sets NiveauNDC, rebuilds the sheet at that
    ''' level, recomputes the geometry from the top and rebuilds the summary menu.
    ''' </summary>
    Private Sub Options_Click(sender As Object, e As EventArgs)
        Dim tsi As ToolStripMenuItem
        For i = 0 To tabOptions.GetUpperBound(0)
            tsi = btn_Options.DropDownItems.Item(i)
            tsi.Checked = False
            If tsi.Text = sender.Text Then
                NiveauNDC = i
                indPageEncours = 0
                ScrollNDC.Value = 0
                CreateCalculationSheet(False)
                GestionObjets()
                GestionScroll()
                btn_Summary.DropDownItems.Clear()
                ActiveSummary()
                img_CalculationSheet.Invalidate()
                status_Page.Text = indPageEncours + 1 & "/" & nbPages
                status_Detail.Text = sender.text
            End If
        Next
        ' Checks the active level again, since the loop has just unchecked every item.
        tsi = btn_Options.DropDownItems.Item(NiveauNDC)
        tsi.Checked = True
    End Sub
    Private Sub btn_Options_Click(sender As Object, e As EventArgs) Handles btn_Options.Click
        ' Shows the active level as checked whenever the menu opens.
        Dim tsi As ToolStripMenuItem = btn_Options.DropDownItems.Item(NiveauNDC)
        tsi.Checked = True
    End Sub
    ''' <summary>
    ''' For an item named "S07", Val("07") gives 7, and the view scrolls to the top of page
    ''' PageTitre(7).
    ''' </summary>
    Private Sub GestionSummary(sender As Object, e As EventArgs)
        'Click bouton summary
        Dim numTitre As Integer = Val(sender.name.substring(1))
        'Recuperer le numero de la page du titre
        ScrollNDC.Value = PageTitre(numTitre) * pageLength
        GestionScroll()

    End Sub
    Private Sub GestionImprimer()
        PrintDialog.AllowSomePages = True
        PrintDialog.AllowCurrentPage = True
        PrintDialog.AllowPrintToFile = False

        ' The dialog shows pages numbered from 1, while the page indexes here start at 0.
        PrintDialog.PrinterSettings.MinimumPage = 1
        PrintDialog.PrinterSettings.MaximumPage = MyNote.NombrePages
        PrintDialog.PrinterSettings.FromPage = 1
        PrintDialog.PrinterSettings.ToPage = MyNote.NombrePages

        Dim rc As DialogResult = PrintDialog.ShowDialog
        If rc = Windows.Forms.DialogResult.OK Then
            PrintDocument.PrinterSettings = PrintDialog.PrinterSettings
            ' For SomePages, the From and To values the user typed are kept as they are.
            Select Case PrintDialog.PrinterSettings.PrintRange
                Case Drawing.Printing.PrintRange.AllPages
                    PrintDocument.PrinterSettings.FromPage = 1
                    PrintDocument.PrinterSettings.ToPage = MyNote.NombrePages
                Case Drawing.Printing.PrintRange.CurrentPage
                    PrintDocument.PrinterSettings.FromPage = indPageEncours + 1
                    PrintDocument.PrinterSettings.ToPage = indPageEncours + 1
                Case Drawing.Printing.PrintRange.SomePages

            End Select

            ' Printing moves indPageEncours, so the displayed page is saved here and restored
            ' afterwards.
            Dim oldIndPage As Integer = indPageEncours
            nbCopies = 1
            ' The copies are printed below, one range after another, so the printer itself makes
            ' only one; the dialog keeps the number asked for.
            nbCopiesDemandees = PrintDocument.PrinterSettings.Copies
            PrintDocument.PrinterSettings.Copies = 1
            indPageEncours = PrintDialog.PrinterSettings.FromPage - 1
            ' Makes PrintPage measure the layout with the printer's graphics before the first
            ' page.
            IsFirstPage = True
            PrintDocument.Print()
            PrintDocument.PrinterSettings.Copies = nbCopiesDemandees
            indPageEncours = oldIndPage
            ' Printing left MyNote measured for the printer, so it is measured again for the
            ' screen.
            Using g = img_CalculationSheet.CreateGraphics()
                MyNote.InitialisationAffichage(g, img_CalculationSheet.Width) 'Initialise l'ecran pour le calcul du nombre de pages
            End Using
            img_CalculationSheet.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' Draws one page per event and uses HasMorePages to move through the range, then through the
    ''' range again for each copy.
    ''' </summary>
    Private Sub PrintDocument_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage
        Static lgPage As Single
        Static htPage As Single
        Static nbPages As Integer
        nbPages = MyNote.NombrePages
        ' Drawn in points, so that texts, lines and images share one unit on every printer;
        ' PageBounds is in hundredths of an inch.
        e.Graphics.PageUnit = GraphicsUnit.Point
        ' Hundredths of an inch times 0.72 gives points; for example, 827 becomes about 595.4.
        lgPage = e.PageBounds.Width * 0.72!
        htPage = e.PageBounds.Height * 0.72!
        If IsFirstPage Then MyNote.InitialisationAffichage(e.Graphics, lgPage)
        MyNote.DrawPage(indPageEncours, False, e.Graphics, myBrush, True, IsFirstPage, lgPage, htPage, 0D)
        IsFirstPage = False
        ' ToPage is counted from 1, so the last index is ToPage - 1.
        If indPageEncours < PrintDocument.PrinterSettings.ToPage - 1 Then 'Plus de pages a imprimer
            indPageEncours += 1
            e.HasMorePages = True
        Else
            ' The range restarts once per copy; for From 2, To 3 and 2 copies, the indexes printed
            ' are 1, 2, 1, 2.
            If nbCopies < nbCopiesDemandees Then 'nb copies
                nbCopies += 1
                indPageEncours = PrintDocument.PrinterSettings.FromPage - 1 'On reinitialise le range
                e.HasMorePages = True
            Else 'Fin de l'impression
                e.HasMorePages = False
            End If

        End If
    End Sub
    Private Sub img_CalculationSheet_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_CalculationSheet.Paint
        ' Draws the current page shifted by YTopPageEncours, plus the next page when IsDeuxPages
        ' is set.
        MyNote.DrawPage(indPageEncours, IsDeuxPages, e.Graphics, myBrush, False, True, img_CalculationSheet.Width, img_CalculationSheet.Height, YTopPageEncours)

    End Sub
    Private Sub GestionScroll()
        'Check la page de debut visible
        Dim scrollvalue As Single
        ' With a Value of 1200 and a page of 990, the index is 1 and YTopPageEncours is 990 - 1200
        ' = -210.
        indPageEncours = Math.Floor(ScrollNDC.Value / pageLength)
        If indPageEncours > nbPages - 1 Then indPageEncours = nbPages - 1 'Pas necessaire
        YTopPageEncours = indPageEncours * pageLength - ScrollNDC.Value 'Ecart entre haut de la page et scroll     

        Dim indicePage As Integer = indPageEncours + 1
        ' Once more than 97% of the current page has scrolled off, the status shows the next page
        ' number; -970 / 990 ≈ 0.98 shows page 3.
        If Math.Abs(YTopPageEncours) / pageLength > 0.97 Then indicePage += 1
        status_Page.Text = indicePage & "/" & nbPages

        '====================================================
        'Gestion des 2 pages
        YTopPageEncours = indPageEncours * pageLength - ScrollNDC.Value 'Ecart entre haut de la page et scroll        
        If indPageEncours = nbPages - 1 Then 'Derniere page
            IsDeuxPages = False
        Else
            scrollvalue = YTopPageEncours + pageLength
            ' The next page's top is at YTop + pageLength; -210 + 990 = 780 is below a height of
            ' 800, so it shows.
            IsDeuxPages = scrollvalue < img_CalculationSheet.Height 'La 2e page est visible
        End If
        img_CalculationSheet.Invalidate()
    End Sub
    Private Sub GestionMouseWheel(sender As Object, e As MouseEventArgs) Handles MyBase.MouseWheel
        Dim scrollvalue As Integer = ScrollNDC.Value
        ' Each 120-unit wheel notch moves one LargeChange; a positive delta scrolls up. The result
        ' is clamped to 0 to Maximum.
        scrollvalue += (-e.Delta / 120) * (ScrollNDC.LargeChange)
        If scrollvalue < 0 Then scrollvalue = 0
        If scrollvalue > ScrollNDC.Maximum Then scrollvalue = ScrollNDC.Maximum
        ScrollNDC.Value = scrollvalue
        GestionScroll()
    End Sub
    Private Sub frm_CalculationSheet_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' A new width changes the page height and the range, and GestionObjets also sends the view
        ' back to the top.
        GestionObjets()
        GestionScroll()
    End Sub
    Private Sub VScrollBar_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles ScrollNDC.Scroll
        'Gestion Scroll vertical
        If ScrollNDC.LargeChange + ScrollNDC.Value > ScrollNDC.Maximum Then
            ScrollNDC.Value = ScrollNDC.Maximum
        End If
        GestionScroll()
    End Sub
End Class
