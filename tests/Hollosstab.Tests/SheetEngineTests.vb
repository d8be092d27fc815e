''' <summary>
''' Exercises Cla_CalculationSheet without its window. Lines go in through AddLigneInRapport, pages
''' are cut by SautePage and titles are numbered from the IndTitre counters. A page holding a table
''' and a figure is also drawn into a bitmap. NewSheet builds a sheet, then clears it and
''' initialises its titles before use. Title numbers a heading the way the sheet expects and writes
''' it as a \W0 line.
''' </summary>
Public Class SheetEngineTests

    Private Shared Function NewSheet() As Cla_CalculationSheet
        Dim sheet As New Cla_CalculationSheet("Arial", 1.5!, 3, 3)
        sheet.Clear()
        sheet.InitialisationTitres()
        Return sheet
    End Function

    Private Shared Sub Title(sheet As Cla_CalculationSheet, level As Integer, text As String)
        ' IndTitre is indexed from 0, so level 1 bumps index 0 and the loop zeroes the deeper
        ' counters. A new level 1 title therefore restarts 1.1 and 1.1.1, while level 3 zeroes
        ' nothing.
        sheet.IndTitre(level - 1) += 1
        For i = level To 2
            sheet.IndTitre(i) = 0
        Next
        sheet.AddLigneInRapport("\W0" & level & sheet.GetNumerotationTitre(level) & " - " & text)
    End Sub

    <Fact>
    Public Sub PagesAreCutWhereSautePageIsCalledAndTitlesAreNumberedWithTheirPage()
        Dim sheet = NewSheet()
        sheet.AddLigneInRapport("cover")
        ' A sheet with one line has a single page before any break.
        Assert.Equal(1, sheet.NombrePages)
        sheet.SautePage()
        Title(sheet, 1, "Parameters")
        Title(sheet, 2, "General")
        Title(sheet, 3, "G")
        sheet.SautePage()
        Title(sheet, 2, "Loads")
        Title(sheet, 1, "Results")
        Assert.Equal(3, sheet.NombrePages)

        Dim titles() As String = Nothing, levels() As Integer = Nothing, pages() As Integer = Nothing, max As Integer
        sheet.GetTitles(titles, levels, pages, max)
        Assert.Equal(5, max)
        Assert.Equal({"1 - Parameters", "1.1 - General", "1.1.1 - G", "1.2 - Loads", "2 - Results"}, titles)
        Assert.Equal({1, 2, 3, 2, 1}, levels)
        ' Page numbers count from 0, with the cover on page 0. Titles after the first break report
        ' page 1 and those after the second report page 2.
        Assert.Equal({1, 1, 1, 2, 2}, pages)

        ' Clear brings the sheet back to one page.
        sheet.Clear()
        sheet.AddLigneInRapport("again")
        Assert.Equal(1, sheet.NombrePages)
    End Sub

    <Fact>
    Public Sub APageWithATableAndAFigureIsDrawn()
        Dim sheet = NewSheet()
        Profile_choisi.HS = "Circular"
        Profile_choisi.Section.Hauteur = 100 : Profile_choisi.Section.Largeur = 100 : Profile_choisi.Section.Epaisseur = 10
        ' The table starts at column 25 and ends with \ETA. The test expects the first cell's
        ' background to be light grey.
        sheet.AddLigneInRapport("\TABLEAU 25")
        sheet.AddLigneInRapport("LTAB 2 " & 3.ToString)
        sheet.AddLigneInRapport("CELF 25 15 0 :x")
        sheet.AddLigneInRapport("CELL 25 15 0 :\Sg\s\-G\=")
        sheet.AddLigneInRapport("\ETA")
        ' \IMG SECTION draws the chosen profile, here the 100 x 10 circular tube set just above.
        sheet.AddLigneInRapport("\IMG SECTION 0 50 20 CADRE ")
        Using bmp As New Bitmap(700, 990), g = Graphics.FromImage(bmp)
            sheet.InitialisationAffichage(g, 700)
            sheet.DrawPage(0, False, g, Brushes.Black, False, True, 700, 990, 0)
            ' Page: 700 wide, 106 columns of 6.6 px; line height 990 / 61.
            Dim lineHeight = 990 / 61, col = 700 / 106
            ' Lines are about 16.23 px and columns 6.6 px, so the table's top is near 81 px and x
            ' = 198 falls inside the first cell.
            Dim tableTop = CInt(5 * lineHeight)
            ' The grey cell's background, and the left border of the table at column 25.
            Assert.Equal(Color.LightGray.ToArgb, bmp.GetPixel(CInt(30 * col), tableTop + 5).ToArgb)
            Assert.True(Ink(bmp, 28 * col, tableTop + 1))
            ' The figure's frame, 50 columns wide and centred, below the 3-line row, drawn 2.8 lines
            ' high as InitialiseLigne counts it.
            Dim figureTop = CInt(7.8 * lineHeight)
            ' The centred 50-column frame spans columns 28 to 78, so column 53 is the middle of
            ' its top edge and column 28 is its left side.
            Assert.True(Ink(bmp, 53 * col, figureTop))
            Assert.True(Ink(bmp, 28 * col, figureTop + 20))
            ' Something of the section is drawn inside the frame.
            Dim frame = Rectangle.FromLTRB(CInt(30 * col), figureTop + 5, CInt(76 * col) + 1, CInt(figureTop + 18.5 * lineHeight) - 4)
            Dim inked = Pixels(bmp, frame, 3).Count(Function(p) p.ToArgb <> Color.White.ToArgb)
            Assert.True(inked > 20, "figure pixels: " & inked)
        End Using
        sheet.Dispose()
    End Sub

End Class
