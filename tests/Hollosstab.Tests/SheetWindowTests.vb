Imports System.Drawing.Printing

Public Class SheetWindowTests

    ''' <summary>
    ''' Prints each page on a bitmap instead of a printer.
    ''' </summary>
    Private Class BitmapPrintController
        Inherits PrintController
        Public Pages As New List(Of Bitmap)
        Public Overrides Function OnStartPage(document As PrintDocument, e As PrintPageEventArgs) As Graphics
            Pages.Add(New Bitmap(850, 1100))
            Dim g = Graphics.FromImage(Pages.Last)
            g.Clear(Color.White)
            Return g
        End Function
    End Class

    Private Shared Function SheetLines() As List(Of String)
        Dim pages = DirectCast(GetType(Cla_CalculationSheet).GetField("Pages", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(MyNote), List(Of List(Of String)))
        Return pages.SelectMany(Function(p) p).ToList
    End Function

    Private Shared Function Calculated() As Form1
        Dim f = OpenMain()
        f.RB_SHS.Checked = True
        f.LB_Profile.SelectedIndex = 50
        Type(f.TB_GAxialEffort, "250")
        f.CB_GyyDisLoad.Checked = True
        Type(f.TB_GyyDisLoad, "6")
        Calculate(f)
        Return f
    End Function

    <Fact>
    Public Sub TheSheetShowsTheProgramsParametersForcesAndResultsAndPagesThrough()
        Dim f = Calculated()
        Dim ap = f.TB_ap.Text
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
                        GetType(Control).GetMethod("OnMouseWheel", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(s, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120 * 3)})
                        status.Add(s.ScrollNDC.Value.ToString)
                        s.ScrollNDC.Value = s.ScrollNDC.Maximum
                        GetType(ScrollBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(s.ScrollNDC, {New ScrollEventArgs(ScrollEventType.ThumbPosition, s.ScrollNDC.Maximum)})
                        status.Add(s.status_Page.Text)
                        s.btn_Close.PerformClick()
                    End Sub)
        Assert.True(pages >= 4, "pages: " & pages)
        Assert.Equal({"1/" & pages, "2/" & pages, pages & "/" & pages, pages - 1 & "/" & pages, "1/" & pages}, status.Take(5))
        Assert.True(CInt(status(5)) > 0)
        Assert.Equal(pages & "/" & pages, status(6))
        Assert.Contains(lines, Function(l) l.Contains("S235") AndAlso l.Contains("Steel grade"))
        Assert.Contains(lines, Function(l) l.Contains(f.LB_Profile.SelectedItem.ToString))
        Assert.Contains(lines, Function(l) l.StartsWith("\TW2- Combination : " & (Res.comb_def + 1)))
        Assert.Contains(lines, Function(l) l.StartsWith("\TW2Plastic load factor") AndAlso l.EndsWith(ap))
        Assert.Contains(lines, Function(l) l = "CELL 7 15 0 :" & Math.Round(Res.efforts(3, Res.comb_def, 0), 1))
        For Each figure In {"SECTION", "DEFMOD", "DEFPLA", "DEFELA"}
            Assert.Contains(lines, Function(l) l.StartsWith("\IMG " & figure & " "))
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub SummaryJumpsToTheChosenTitleAndOptionsRebuildTheSheet()
        Dim f = Calculated()
        Dim entries As New List(Of String), jump As String = Nothing, synthesis = 0, detailed = 0, printed As BitmapPrintController = Nothing
        WithAnswers(Sub() f.B_CalcSheet.PerformClick(),
                    Sub(d)
                        Dim s = DirectCast(d, frm_CalculationSheet)
                        entries.AddRange(s.btn_Summary.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
                        s.btn_Summary.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "2 - RESULTS").PerformClick()
                        jump = s.status_Page.Text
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
        Assert.Equal(pages(Array.IndexOf(titles, "2 - Results")) + 1 & "/" & detailed, jump)
        Assert.Equal(1, synthesis)
        Assert.True(detailed >= 4)
        f.Close()
    End Sub

    <Fact>
    Public Sub PrintSendsTheChosenPagesThroughPrintDocument()
        Dim f = Calculated()
        Dim controller As New BitmapPrintController
        Dim pages = 0
        WithAnswers(Sub() f.B_CalcSheet.PerformClick(),
                    Sub(d)
                        Dim s = DirectCast(d, frm_CalculationSheet)
                        pages = MyNote.NombrePages
                        s.PrintDocument.PrintController = controller
                        WithAnswers(Sub() s.btn_Print.PerformClick(), Click("OK"))
                        s.btn_Close.PerformClick()
                    End Sub)
        Assert.Equal(pages, controller.Pages.Count)
        Dim inked = Pixels(controller.Pages(1), New Rectangle(0, 0, 850, 1100), 4).Count(Function(p) p.R < 128)
        Assert.True(inked > 100, "inked: " & inked)
        f.Close()
    End Sub

End Class
