''' <summary>
''' Runs a full calculation on the main form, opens the calculation sheet window, and checks its
''' content, navigation, summary, options and printing. Calculated prepares the same study for each
''' test: SHS profile at index 50 with both axes loaded. Opening the window fills the global MyNote,
''' whose private Pages list SheetLines reads by reflection into one flat list of lines. Window
''' actions run inside the WithAnswers answer while the modal window is open. Their results are
''' stored in locals and checked after it closes.
''' </summary>
Public Class SheetWindowTests

    Private Shared Function SheetLines() As List(Of String)
        ' Reads the current MyNote, so it is only meaningful while the sheet window has built it.
        Dim pages = DirectCast(GetType(Cla_CalculationSheet).GetField("Pages", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(MyNote), List(Of List(Of String)))
        Return pages.SelectMany(Function(p) p).ToList
    End Function

    Private Shared Function Calculated() As Form1
        Dim f = OpenMain()
        f.RB_SHS.Checked = True
        f.LB_Profile.SelectedIndex = 50
        LoadBothAxes(f, "250", "6", "5")
        Calculate(f)
        Return f
    End Function

    <Fact>
    Public Sub TheSheetShowsTheProgramsParametersForcesAndResultsAndPagesThrough()
        Dim f = Calculated()
        Dim ap = f.TB_ap.Text, acGz = f.TB_acGz.Text
        Dim lines As List(Of String) = Nothing, pages = 0
        Dim status As New List(Of String)
        WithAnswers(Sub() f.B_CalcSheet.PerformClick(),
                    Sub(d)
                        Dim s = DirectCast(d, frm_CalculationSheet)
                        lines = SheetLines()
                        pages = MyNote.NombrePages
                        status.Add(s.status_Page.Text)
                        s.btn_NextPage.PerformClick() : status.Add(s.status_Page.Text)
                        s.btn_LastPage.PerformClick() : status.Add(s.status_Page.Text)
                        s.btn_PreviousPage.PerformClick() : status.Add(s.status_Page.Text)
                        s.btn_FirstPage.PerformClick() : status.Add(s.status_Page.Text)
                        ' OnMouseWheel is protected, so it is invoked by reflection with three
                        ' notches downward (-360). The scroll value must then be above 0.
                        GetType(Control).GetMethod("OnMouseWheel", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(s, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120 * 3)})
                        status.Add(s.ScrollNDC.Value.ToString)
                        ' Setting Value raises no Scroll event, so OnScroll is invoked by hand to
                        ' make the page status follow the thumb.
                        s.ScrollNDC.Value = s.ScrollNDC.Maximum
                        GetType(ScrollBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(s.ScrollNDC, {New ScrollEventArgs(ScrollEventType.ThumbPosition, s.ScrollNDC.Maximum)})
                        status.Add(s.status_Page.Text)
                        s.btn_Close.PerformClick()
                    End Sub)
        Assert.True(pages >= 4, "pages: " & pages)
        ' Expected order is first, next, last, previous, first, each shown as "n/N".
        Assert.Equal({"1/" & pages, "2/" & pages, pages & "/" & pages, pages - 1 & "/" & pages, "1/" & pages}, status.Take(5))
        Assert.True(CInt(status(5)) > 0)
        Assert.Equal(pages & "/" & pages, status(6))
        Assert.Contains(lines, Function(l) l.Contains("S235") AndAlso l.Contains("Steel grade"))
        Assert.Contains(lines, Function(l) l.Contains(f.LB_Profile.SelectedItem.ToString))
        ' Res.comb_def counts from 0, while the sheet shows it plus 1.
        Assert.Contains(lines, Function(l) l.StartsWith("\TW2- Combination : " & (Res.comb_def + 1)))
        Assert.Contains(lines, Function(l) l.StartsWith("\TW2Plastic load factor") AndAlso l.EndsWith(ap))
        Assert.Contains(lines, Function(l) l.StartsWith("\TW2Critical load factor : R\-cr,G,z") AndAlso l.EndsWith("\T40" & acGz))
        ' Table cells hold the force rounded to 1 decimal.
        Assert.Contains(lines, Function(l) l = "CELL 7 15 0 :" & Math.Round(Res.efforts(3, Res.comb_def, 0), 1))
        For Each figure In {"SECTION", "DEFMOD", "DEFPLA", "DEFELA"}
            Assert.Contains(lines, Function(l) l.StartsWith("\IMG " & figure & " "))
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub SummaryJumpsToTheChosenTitleAndOptionsRebuildTheSheet()
        Dim f = Calculated()
        Dim entries As New List(Of String), jump As String = Nothing, synthesis = 0, detailed = 0
        WithAnswers(Sub() f.B_CalcSheet.PerformClick(),
                    Sub(d)
                        Dim s = DirectCast(d, frm_CalculationSheet)
                        entries.AddRange(s.btn_Summary.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
                        ' Summary entries show level 1 titles in capitals and level 2 titles with
                        ' "-- " in front, with no level 3 entries.
                        s.btn_Summary.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "2 - RESULTS").PerformClick()
                        jump = s.status_Page.Text
                        ' Option 0 should give a one-page synthesis, and option 1 rebuilds the
                        ' detailed sheet of at least 4 pages.
                        s.btn_Options.DropDownItems(0).PerformClick()
                        synthesis = MyNote.NombrePages
                        s.btn_Options.DropDownItems(1).PerformClick()
                        detailed = MyNote.NombrePages
                        s.btn_Close.PerformClick()
                    End Sub)
        Assert.Equal("1 - PARAMETERS", entries(0))
        Assert.Contains("-- 1.1 - General parameters", entries)
        Assert.DoesNotContain(entries, Function(e) e.Contains("1.3.1"))
        Dim titles() As String = Nothing, levels() As Integer = Nothing, pages() As Integer = Nothing, max As Integer
        MyNote.GetTitles(titles, levels, pages, max)
        ' GetTitles pages count from 0 while the status bar counts from 1, hence the + 1.
        Assert.Equal(pages(Array.IndexOf(titles, "2 - Results")) + 1 & "/" & detailed, jump)
        Assert.Equal(1, synthesis)
        Assert.True(detailed >= 4)
        f.Close()
    End Sub

    ''' <summary>
    ''' The folder where the CUPS queue "PDF" writes what it prints (.ci/run sets it).
    ''' </summary>
    Const PdfFolder As String = "/var/spool/cups-pdf/HLS"

    <Fact>
    Public Sub PrintPutsThePagesOnThePrinterAsOnTheScreen()
        Dim f = Calculated()
        ' Earlier PDFs are removed so that the first one found afterwards comes from this print.
        If IO.Directory.Exists(PdfFolder) Then Array.ForEach(IO.Directory.GetFiles(PdfFolder), AddressOf IO.File.Delete)
        Dim pages = 0
        WithAnswers(Sub() f.B_CalcSheet.PerformClick(),
                    Sub(d)
                        Dim s = DirectCast(d, frm_CalculationSheet)
                        pages = MyNote.NombrePages
                        WithAnswers(Sub() s.btn_Print.PerformClick(), Click("OK"))
                        s.btn_Close.PerformClick()
                    End Sub)
        f.Close()
        ' pdftotext -bbox: each page's size, then each word's box, in points.
        Dim bbox As String = ""
        Dim waited = Stopwatch.StartNew
        ' The PDF can appear some time after printing. The loop polls every half second for up to
        ' 60 seconds, until pdftotext's output ends with </doc>.
        Do While Not bbox.Contains("</doc>") AndAlso waited.Elapsed.TotalSeconds < 60
            Threading.Thread.Sleep(500)
            Dim pdf = If(IO.Directory.Exists(PdfFolder), IO.Directory.GetFiles(PdfFolder, "*.pdf").FirstOrDefault, Nothing)
            If pdf IsNot Nothing Then
                Using p = Process.Start(New ProcessStartInfo("pdftotext", "-bbox """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    bbox = p.StandardOutput.ReadToEnd
                End Using
            End If
        Loop
        ' Splitting at "<page " leaves a preamble and then one chunk per page. Each chunk yields
        ' its size and word boxes in points.
        Dim printed = Text.RegularExpressions.Regex.Split(bbox, "<page ").Skip(1).Select(
            Function(page) New With {
                .Width = CDbl(Text.RegularExpressions.Regex.Match(page, "width=""([\d.]+)""").Groups(1).Value),
                .Height = CDbl(Text.RegularExpressions.Regex.Match(page, "height=""([\d.]+)""").Groups(1).Value),
                .Words = Text.RegularExpressions.Regex.Matches(page, "<word xMin=""([\d.]+)"" yMin=""([\d.]+)"" xMax=""([\d.]+)"" yMax=""([\d.]+)"">([^<]*)<").Cast(Of Text.RegularExpressions.Match).Select(
                    Function(m) New With {.Left = CDbl(m.Groups(1).Value), .Top = CDbl(m.Groups(2).Value), .Right = CDbl(m.Groups(3).Value), .Bottom = CDbl(m.Groups(4).Value), .Text = m.Groups(5).Value}).ToList}).ToList
        Assert.Equal(pages, printed.Count)
        ' Every word lies on its page, and above the "page n / N" footer.
        For Each page In printed
            ' The last "page" word is the footer. A word may reach below the footer's top only
            ' when on the same line, within 1 point.
            Dim footer = page.Words.Last(Function(w) w.Text = "page")
            Assert.All(page.Words, Sub(w) Assert.True(w.Left >= 0 AndAlso w.Right <= page.Width AndAlso w.Top >= 0 AndAlso (w.Bottom <= footer.Top OrElse Math.Abs(w.Top - footer.Top) < 1), w.Text & " at " & w.Left & ", " & w.Top))
        Next
        Dim title = printed(0).Words.SkipWhile(Function(w) w.Text <> "CALCULATION").Take(2).ToList
        ' The title beginning with CALCULATION is centred: the midpoint of its first two words
        ' equals half the page width, to 0 decimals.
        Assert.Equal(printed(0).Width / 2, (title(0).Left + title(1).Right) / 2, 0)
        Dim words = printed.SelectMany(Function(p) p.Words).Select(Function(w) w.Text).ToList
        ' The heading "Design forces" must come before a "Table 2" caption.
        Dim forces = words.IndexOf("forces"), table = words.IndexOf("Table", forces)
        Assert.Equal({"Design", "forces"}, words.Skip(forces - 1).Take(2))
        Assert.Equal({"Table", "2"}, words.Skip(table).Take(2))
    End Sub

End Class
