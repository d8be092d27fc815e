''' <summary>
''' Each test opens the main form, sets the section family, profile and loads through its controls,
''' runs Calculate, and then checks one of three things: the result boxes and verification texts on
''' the form, the shared Res and Parametres_calcul values, or the solver input files read back from
''' Path_WorkRep. Dialogs raised along the way are answered inside WithAnswers callbacks, and every
''' test closes its form at the end. Some checks compare two values the code derives separately,
''' such as a shape factor read from a solver input against one recovered from Res.EHS_psi.
''' </summary>
Public Class CalculateTests

    ''' <summary>
    ''' CDbl parses with the current culture and throws on non-numeric text, so a box passes only if
    ''' it holds a finite number; callers that only need that check ignore the result.
    ''' </summary>
    Private Shared Function Number(box As TextBox) As Double
        Dim v As Double = CDbl(box.Text)
        Assert.False(Double.IsNaN(v) OrElse Double.IsInfinity(v), box.Name & " = " & box.Text)
        Return v
    End Function

    <Fact>
    Public Sub CalculateShowsTheLoadFactorsAndChecksForEachFamily()
        Dim f = OpenMain()
        LoadBothAxes(f, "200", "4", "6")
        Dim plastic As New List(Of Double)
        ' The last family checked is RHS, so plastic.Last is the rectangular-tube factor that the
        ' run with an axial effort of 400 must change.
        For Each family In {f.RB_CHS, f.RB_EHS, f.RB_SHS, f.RB_RHS}
            family.Checked = True
            f.LB_Profile.SelectedIndex = 30
            Calculate(f)
            Assert.True(f.B_CalcSheet.Enabled, family.Name)
            plastic.Add(Number(f.TB_ap))
            For Each box In {f.TB_ae, f.TB_ac, f.TB_loc_rs, f.TB_loc_if, f.TB_acGy, f.TB_glo_rsy, f.TB_glo_if}
                Number(box)
            Next
            ' The local verification text has to agree with the product of the two boxes: for
            ' example 0.8 and 1.5 give 1.2, which is at least 1, so "> 1" must appear.
            Assert.Contains(If(CDbl(f.TB_loc_if.Text) * CDbl(f.TB_ae.Text) >= 1, "> 1", "< 1"), f.RTB_loc_verif.Text)
            Assert.Contains("min", f.RTB_glo_verif.Text)
        Next
        ' Four distinct values show that each family produced its own plastic factor rather than
        ' repeating the previous one.
        Assert.Equal(4, plastic.Distinct.Count)
        ' Other loads, other factors.
        Type(f.TB_GAxialEffort, "400")
        ' Editing a load disables the calculation-sheet button until Calculate runs again.
        Assert.False(f.B_CalcSheet.Enabled)
        Calculate(f)
        Assert.NotEqual(plastic.Last, Number(f.TB_ap))
        f.Close()
    End Sub

    <Fact>
    Public Sub APartialFactorOutsideItsRangeShowsTheValidityMessageAndComputesNothing()
        Dim f = OpenMain()
        Type(f.TB_GAxialEffort, "100")
        ' With 2.5 for GammaQ, the test expects the validity message, an empty TB_ap and a
        ' disabled sheet button, so no result is computed.
        Type(f.TB_GammaQ, "2.5")
        Calculate(f)
        Assert.True(f.RTB_DomVal.Visible)
        Assert.Contains("field of validity", f.RTB_DomVal.Text)
        Assert.Equal("", f.TB_ap.Text)
        Assert.False(f.B_CalcSheet.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub PureTensionOnARectangularTubeEndsInTheSolverMessage()
        Dim f = OpenMain()
        f.RB_RHS.Checked = True
        ' When the solver input holds a negative N and no moments, every corner stress N / A is
        ' negative. No wall then has a positive largest stress, gouv stays -1, and Output.txt
        ' stops after the title, the corner stresses and the "alpha_cr = inf" line: three lines in
        ' all.
        Type(f.TB_GAxialEffort, "-100")
        Dim shown As String() = Nothing
        WithAnswers(Sub() Calculate(f),
                    Sub(d)
                        ' The lines are captured before OK is clicked, so they can be asserted
                        ' once WithAnswers has returned.
                        shown = DirectCast(d, Dialog1).TB_Lignes.Lines
                        DirectCast(d, Dialog1).OK_Button.PerformClick()
                    End Sub)
        Assert.Contains("alpha_cr = inf; no wall in compression", shown)
        Assert.Equal(3, shown.Length)
        Assert.False(f.B_CalcSheet.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub AnotherCombinationOrPositionShowsThatPairOrNoVerification()
        Dim f = OpenMain()
        f.RB_SHS.Checked = True
        f.CB_GyyDisLoad.Checked = True
        Type(f.TB_GyyDisLoad, "10")
        f.CB_Q1yyDisLoad.Checked = True
        Type(f.TB_Q1yyDisLoad, "10")
        Calculate(f)
        Assert.Equal(4, f.CB_Combination.Items.Count)
        ' The member has 11 positions and 4 combinations, and Calculate leaves position 5
        ' selected.
        Assert.Equal(11, f.CB_Position.Items.Count)
        Assert.Equal(5, f.CB_Position.SelectedIndex)
        f.CB_Combination.SelectedIndex = 3
        f.CB_Position.SelectedIndex = 2
        ' The Res arrays are indexed by position first and combination second, and the boxes show
        ' the value rounded to two decimals.
        Assert.Equal(Math.Round(Res.alpha_pla(2, 3), 2).ToString, f.TB_ap.Text)
        Assert.Equal(Math.Round(Res.alpha_ela(2, 3), 2).ToString, f.TB_ae.Text)
        ' This rules out the two selections agreeing only by chance.
        Assert.NotEqual(Res.alpha_ela(5, 0), Res.alpha_ela(2, 3))
        ' The unloaded supports take no part in the governing slenderness of a combination.
        Assert.True(Res.max_comb(3, 0) > 0 AndAlso Res.max_comb(3, 2) < 1, Res.max_comb(3, 0) & " / " & Res.max_comb(3, 2))
        Assert.True(f.GB_local.Visible)
        ' No moment at the support: nothing to verify there.
        f.CB_Position.SelectedIndex = 0
        Assert.False(f.GB_local.Visible)
        Assert.True(f.RTB_Noverif.Visible)
        Assert.Contains("No verification", f.RTB_Noverif.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub TheDeformedShapeListDrawsEachOfItsThreeViews()
        Dim f = OpenMain()
        f.RB_RHS.Checked = True
        Type(f.TB_GAxialEffort, "300")
        f.CB_GzzDisLoad.Checked = True
        Type(f.TB_GzzDisLoad, "8")
        Calculate(f)
        Dim views As New List(Of String)
        For i = 0 To 2
            f.CB_Deformee.SelectedIndex = i
            Using bmp = Snapshot(f.PB_DefPla)
                Dim background = bmp.GetPixel(0, 0).ToArgb
                ' Pixels samples every second pixel here. Each view is reduced to its count of
                ' non-background samples and its count of distinct colours, so three different
                ' pairs mean three different drawings.
                Dim inked = Pixels(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height), 2).Select(Function(p) p.ToArgb).Where(Function(c) c <> background).ToList
                Assert.True(inked.Count > 50, "view " & i & ": " & inked.Count)
                views.Add(inked.Count & "/" & inked.Distinct.Count)
            End Using
        Next
        Assert.Equal(3, views.Distinct.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub ElasticStressesOfAnEllipticalTubeShowTensionAndCompression()
        Dim f = OpenMain()
        f.RB_EHS.Checked = True
        f.LB_Profile.SelectedIndex = 30
        LoadBothAxes(f, "50", "10", "10")
        Calculate(f)
        f.CB_Deformee.SelectedIndex = 1
        Using bmp = Snapshot(f.PB_DefPla)
            Dim colours = Pixels(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height), 2).ToList
            ' A shade of pure red (R 255, G equal to B, below 230) and a shade of pure blue must
            ' both appear, one for each sign of stress.
            Assert.Contains(colours, Function(c) c.R = 255 AndAlso c.G = c.B AndAlso c.G < 230)
            Assert.Contains(colours, Function(c) c.B = 255 AndAlso c.R = c.G AndAlso c.R < 230)
        End Using
        Assert.True(Res.sigma_el_min < 0 AndAlso Res.sigma_el_max > 0, Res.sigma_el_min & " / " & Res.sigma_el_max)
        ' The solver gets the semi-axes of the wall's mid-line, as for the plastic view.
        Dim semiAxes = IO.File.ReadAllLines(Path_WorkRep & "/EHS_Plastic_Load_Parameter/InputFile_PLP.txt")(0).Split(" "c)
        Dim s = Profile_choisi.Section
        Assert.Equal({(s.Hauteur - s.Epaisseur) / 2000, (s.Largeur - s.Epaisseur) / 2000}, semiAxes.Take(2).Select(Function(v) Double.Parse(v, Globalization.CultureInfo.InvariantCulture)), New Func(Of Double, Double, Boolean)(Function(a, b) Math.Abs(a - b) < 0.000000001))
        ' Plastic view: every fibre has yielded, in tension (red) or compression (blue).
        f.CB_Deformee.SelectedIndex = 2
        Using bmp = Snapshot(f.PB_DefPla)
            Dim colours = Pixels(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height), 1).ToList
            Assert.DoesNotContain(Color.Green.ToArgb, colours.Select(Function(c) c.ToArgb))
            ' The threshold is 3 × 20 × 10 = 600 exact-red pixels.
            Assert.True(colours.Where(Function(c) c.ToArgb = Color.Red.ToArgb).Count > 3 * 20 * 10, "red pixels")
        End Using
        f.Close()
    End Sub

    ''' <summary>
    ''' The design moment of an elliptical tube: the largest moment times the factor of its shape,
    ''' as the fictitious-section solver input (combination 4, N Mz -My) and the stress ratio show it.
    ''' </summary>
    <Fact>
    Public Sub EllipticalDesignMomentsFollowTheShapeOfTheMomentDiagram()
        Dim f = OpenMain()
        f.RB_EHS.Checked = True
        f.LB_Profile.SelectedIndex = 30
        Type(f.TB_GAxialEffort, "100")
        Dim factor = Function() As Double()
                         Dim My0 = Enumerable.Range(0, 11).Max(Function(i) Math.Abs(Res.efforts(i, 3, 1)))
                         Dim line = IO.File.ReadAllLines(Path_WorkRep & "/EHS_Critical_Local_Buckling/InputFile_LBA.txt")(3).Split(" "c)
                         ' psi = (a - k b) / (a + k b), with a = N / Npl and b = My / My,el.
                         Dim c = f.CB_Combination.SelectedIndex, s = Profile_choisi.Section
                         Dim a = Res.efforts(0, c, 0) / (AireEHS(s.Hauteur, s.Largeur, s.Epaisseur) * Profile_choisi.fy / 10)
                         Dim b = Enumerable.Range(0, 11).Max(Function(i) Math.Abs(Res.efforts(i, c, 1))) / (Profile_choisi.fy * Module_flexion_el_yyEHS(s.Hauteur, s.Largeur, s.Epaisseur) * 0.001)
                         Return {-Double.Parse(line(2), Globalization.CultureInfo.InvariantCulture) / My0, a * (1 - Res.EHS_psi(c)) / (1 + Res.EHS_psi(c)) / b}
                     End Function
        ' Double curvature: end moments 10 and -5, ratio -0.5, factor max(0.4, 0.6 + 0.4 x -0.5).
        f.CB_GyyEndMoments.Checked = True
        Type(f.TB_GyyMl, "10")
        Type(f.TB_GyyMr, "-5")
        Calculate(f)
        Assert.Equal({0.4, 0.4}, factor().Select(Function(v) Math.Round(v, 6)))
        ' Simply supported under a distributed load: no end moment, factor 0.95.
        f.CB_GyyEndMoments.Checked = False
        f.CB_GyyDisLoad.Checked = True
        Type(f.TB_GyyDisLoad, "8")
        Calculate(f)
        Assert.Equal({0.95, 0.95}, factor().Select(Function(v) Math.Round(v, 6)))
        f.Close()
    End Sub

    <Fact>
    Public Sub TheDeformationMethodKeepsAStockyEllipticalTubeWithinItsStrainLimit()
        Dim f = OpenMain()
        ' The deformation method is selected and the stress method switched off before any
        ' calculation.
        Parametres_calcul.DefBMethod = True
        Parametres_calcul.StrBMethod = False
        f.RB_EHS.Checked = True
        ' Choosing index 0 raises a dialog, which CustomProfile fills with 100, 50 and 16.
        WithAnswers(Sub() f.LB_Profile.SelectedIndex = 0, CustomProfile("100", "50", "16"))
        Type(f.TB_GAxialEffort, "300")
        Calculate(f)
        ' At most 15 yield strains: a factor a little above alpha_pl / alpha_el, not thousands.
        Assert.InRange(CDbl(f.TB_loc_if.Text), 1.0, 2.0)
        ' Column 3 of caract_fict must stay between 0.5 and 2 for each of the four combinations.
        Assert.All(Enumerable.Range(0, 4), Sub(c) Assert.InRange(Res.caract_fict(c, 3), 0.5, 2.0))
        f.Close()
    End Sub

    <Fact>
    Public Sub CalculationParametersReachTheSolverInputAndSwitchTheMethod()
        Dim f = OpenMain()
        f.RB_RHS.Checked = True
        Type(f.TB_GAxialEffort, "100")
        WithAnswers(Sub() f.CalculationParametersToolStripMenuItem.PerformClick(),
                    Sub(d)
                        Dim p = DirectCast(d, frm_Calculation_Parameters)
                        Assert.Equal("10", p.TB_RHS_nbwpW.Text)
                        Assert.True(p.RB_SBM.Checked)
                        ' Comma and dot separators are mixed on purpose, and the assertion at 465
                        ' expects each to parse to the same number.
                        p.TB_RHS_hwtol.Text = "0,025"
                        p.TB_RHS_nbwpW.Text = "12"
                        p.TB_RHS_alpha.Text = "0,25"
                        p.TB_RHS_beta.Text = "0.75"
                        p.TB_EHS_par.Text = "0,4"
                        p.TB_EHS_alpha.Text = "0.3"
                        p.TB_EHS_beta.Text = "0,6"
                        p.RB_DBM.Checked = True
                        p.Close()
                    End Sub)
        Assert.True(Parametres_calcul.DefBMethod)
        Assert.False(Parametres_calcul.StrBMethod)
        Assert.Equal({0.25, 0.75, 0.4, 0.3, 0.6}, {Parametres_calcul.alpha, Parametres_calcul.beta, Parametres_calcul.EHS_EL_parameter, Parametres_calcul.EHS_Pl_alpha, Parametres_calcul.EHS_Pl_beta})
        Calculate(f)
        Dim input = IO.File.ReadAllLines(Path_WorkRep & "/RHS_Critical_Local_Buckling/Input.txt")
        Assert.Equal("1 0.025", input(4))
        Assert.Equal("12", input(0).Split(" "c)(3))
        f.Close()
    End Sub

End Class
