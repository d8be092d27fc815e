''' <summary>
''' Checks that the main form's inputs reach the shared model: steel grade and custom strengths,
''' standard and shape, profile choice with its computed properties, length and partial factors, and
''' loads with their moment diagram. Each test opens a fresh form with OpenMain and sets controls
''' directly or through Type. It then reads back Profile_choisi, Poutre or Chargement. Modal dialogs
''' are answered through WithAnswers. When such a dialog raises a message box of its own, the next
''' step is queued with BeginInvoke so that it runs inside that dialog.
''' </summary>
Public Class InputTests

    <Fact>
    Public Sub SteelGradeSetsTheGradeAndOtherStoresTheTypedStrengthsOnValidateOnly()
        Dim f = OpenMain()
        f.RB_S355.Checked = True
        ' Picking a named grade stores its number in Nuance.
        Assert.Equal(355, Profile_choisi.Nuance)
        ' Other opens Steel_grade_creator modally, and the answer types fy and fu and validates
        ' them.
        WithAnswers(Sub() f.RB_SOther.PerformClick(),
                    Sub(d)
                        Dim g = DirectCast(d, Steel_grade_creator)
                        g.TB_fy.Text = "300"
                        g.TB_fu.Text = "410"
                        g.B_Validate.PerformClick()
                    End Sub)
        ' A custom grade is recorded as Nuance 0 together with the typed strengths.
        Assert.Equal(0, Profile_choisi.Nuance)
        Assert.Equal(300.0, Profile_choisi.fy)
        Assert.Equal(410.0, Profile_choisi.fu)
        WithAnswers(Sub() f.RB_SOther.PerformClick(),
                    Sub(d)
                        Dim g = DirectCast(d, Steel_grade_creator)
                        g.TB_fy.Text = "500"
                        g.B_Cancel.PerformClick()
                    End Sub)
        ' Cancel kept the earlier custom strengths, since fy is still 300 and not 500.
        Assert.Equal(300.0, Profile_choisi.fy)
        ' A strength that is not a number shows the error and changes nothing; either separator is
        ' read. The message box opens from the dialog's own loop, where the next answer reaches it.
        Dim afterError As (Boolean, Double, Double) = Nothing
        Dim grade As Steel_grade_creator = Nothing
        WithAnswers(Sub() f.RB_SOther.PerformClick(),
                    Sub(d)
                        grade = DirectCast(d, Steel_grade_creator)
                        grade.TB_fy.Text = "320"
                        ' "4l0" holds a letter among its digits, so it cannot be read as a number.
                        grade.TB_fu.Text = "4l0"
                        ' Validate is queued rather than called here, so this answer returns
                        ' before the error box opens and the next answer can close that box.
                        grade.BeginInvoke(New MethodInvoker(Sub()
                                                                Try
                                                                    grade.B_Validate.PerformClick()
                                                                Catch ex As FormatException
                                                                    ' Escaping, it would stop on Mono's crash dialog.
                                                                    grade.Close()
                                                                End Try
                                                            End Sub))
                    End Sub,
                    Sub(box)
                        Click("OK")(box)
                        ' After the box closes, the dialog's state is sampled before the retry,
                        ' and then fu is fixed with a comma decimal.
                        grade.BeginInvoke(New MethodInvoker(Sub()
                                                                afterError = (grade.Visible, Profile_choisi.fy, Profile_choisi.fu)
                                                                grade.TB_fu.Text = "430,5"
                                                                grade.B_Validate.PerformClick()
                                                            End Sub))
                    End Sub)
        ' The expected (True, 300, 410) means the dialog stayed open and the failed validation
        ' stored nothing.
        Assert.Equal((True, 300.0, 410.0), afterError)
        ' "430,5" must be read as 430.5, which shows that a comma works as the decimal separator.
        Assert.Equal((320.0, 430.5), (Profile_choisi.fy, Profile_choisi.fu))
        f.Close()
    End Sub

    <Fact>
    Public Sub StandardAndEllipticalSectionsExcludeEachOtherAndTheListFollowsTheStandard()
        Dim f = OpenMain()
        f.RB_EN10219.Checked = True
        Assert.Equal(10219, Profile_choisi.Norme)
        ' EN 10219 disables the elliptical shape, and choosing elliptical later disables EN 10219.
        Assert.False(f.RB_EHS.Enabled)
        ' 221 catalogue profiles plus the custom entry at index 0, so the first catalogue name
        ' sits at index 1.
        Assert.Equal(221 + 1, f.LB_Profile.Items.Count)
        Assert.StartsWith("CFCHS", f.LB_Profile.Items(1).ToString)
        f.RB_EN10210.Checked = True
        f.RB_EHS.Checked = True
        Assert.Equal("Elliptic", Profile_choisi.HS)
        Assert.False(f.RB_EN10219.Enabled)
        Assert.StartsWith("HFEHS", f.LB_Profile.Items(1).ToString)
        f.Close()
    End Sub

    <Fact>
    Public Sub AProfileFillsItsPropertiesAndTheFirstEntryMakesACustomProfile()
        Dim f = OpenMain()
        f.RB_RHS.Checked = True
        Assert.Equal("Rectangular", Profile_choisi.HS)
        ' Selecting by name looks up the catalogue row, then fills the section dimensions and the
        ' property boxes.
        f.LB_Profile.SelectedItem = "HFRHS 200x100x10"
        Assert.Equal(200.0, Profile_choisi.Section.Hauteur)
        Assert.Equal(100.0, Profile_choisi.Section.Largeur)
        ' Expected values reuse the same formulas with this profile's corner values, rounded to 2
        ' decimals as displayed.
        Assert.Equal(Math.Round(AireRHS(200, 100, 10, 10, 15), 2).ToString, f.TB_Aire.Text)
        Assert.Equal(Math.Round(Inertie_zzRHS(200, 100, 10, 10, 15), 2).ToString, f.TB_Iz.Text)

        f.RB_CHS.Checked = True
        WithAnswers(Sub() f.LB_Profile.SelectedIndex = 0, CustomProfile("100", "10"))
        Assert.Equal("Customed profile", Profile_choisi.Section.Nom)
        Assert.Equal(100.0, Profile_choisi.Section.Largeur)
        ' These are the 100 x 10 tube's area 28.274 and inertia 289.812 from RulesTests, rounded
        ' to 2 decimals.
        Assert.Equal("28.27", f.TB_Aire.Text)
        Assert.Equal("289.81", f.TB_Iy.Text)
        ' A dimension that is not a number shows the error and keeps the form open; cancelling then
        ' leaves the section as it was.
        f.LB_Profile.SelectedIndex = 1
        Dim before = (Profile_choisi.Section.Hauteur, Profile_choisi.Section.Epaisseur)
        Dim stayedOpen = False
        Dim creator As Profile_Creator = Nothing
        WithAnswers(Sub() f.LB_Profile.SelectedIndex = 0,
                    Sub(d)
                        creator = DirectCast(d, Profile_Creator)
                        creator.TB_1.Text = "120"
                        creator.TB_2.Text = "ten"
                        ' Validate is queued on the creator's own loop, so the error box it raises
                        ' opens after this answer returns.
                        creator.BeginInvoke(New MethodInvoker(AddressOf creator.B_Validate.PerformClick))
                    End Sub,
                    Sub(box)
                        ' With the box closed, the creator must still be shown. Cancelling it
                        ' should then leave the section from index 1.
                        Click("OK")(box)
                        creator.BeginInvoke(New MethodInvoker(Sub()
                                                                  stayedOpen = creator.Visible
                                                                  creator.B_Cancel.PerformClick()
                                                              End Sub))
                    End Sub)
        Assert.True(stayedOpen)
        Assert.Equal(before, (Profile_choisi.Section.Hauteur, Profile_choisi.Section.Epaisseur))
        f.Close()
    End Sub

    <Fact>
    Public Sub AShortCatalogueListsTheProfilesItHolds()
        ' The SHS catalogue is saved as bytes and restored in Finally, so a failed assert cannot
        ' leave the shared file shortened.
        Dim catalogue = Path_WorkRep & "/Bdd_SHS.csv"
        Dim full = IO.File.ReadAllBytes(catalogue)
        Dim f = OpenMain()
        Try
            IO.File.WriteAllLines(catalogue, IO.File.ReadAllLines(catalogue).Take(51))
            f.RB_EN10219.Checked = True
            f.RB_SHS.Checked = True
            ' The test counts on the language change rebuilding the list from the shortened file.
            f.EnglishTSMI.PerformClick()
            ' 51 file lines give 50 listed profiles plus the custom entry.
            Assert.Equal(50 + 1, f.LB_Profile.Items.Count)
        Finally
            IO.File.WriteAllBytes(catalogue, full)
        End Try
        f.Close()
    End Sub

    <Fact>
    Public Sub LengthAndDesignParametersReachTheModelWithEitherSeparator()
        Dim f = OpenMain()
        ' Commas and points alternate across the fields, so both separators reach the model.
        Type(f.TB_L, "6,5")
        Type(f.TB_GammaGsup, "1.4")
        Type(f.TB_GammaGinf, "1,1")
        Type(f.TB_GammaQ, "1.6")
        Type(f.TB_Psi01, "1,2")
        Type(f.TB_Psi02, "1.3")
        Type(f.TB_GammaM0, "1,05")
        Type(f.TB_GammaM1, "1.15")
        Assert.Equal({6.5, 1.4, 1.1, 1.6, 1.2, 1.3, 1.05, 1.15},
                     {Poutre.Longueur, Poutre.GammaGsup, Poutre.GammaGinf, Poutre.GammaQ, Poutre.Psi01, Poutre.Psi02, Poutre.GammaM0, Poutre.GammaM1})
        f.Close()
    End Sub

    <Fact>
    Public Sub LoadsAreEnabledByTheirCheckBoxesAndDrawTheMomentDiagram()
        Dim f = OpenMain()
        ' The Q2 tabs are brought to the front so that its picture box is showing when it is
        ' captured.
        f.TabControl1.SelectedTab = f.Tab_Loads
        f.TabControl2.SelectedTab = f.Tab_Q2
        ' A negative axial force is labelled Traction and a positive one Compression. The model
        ' stores the signed value.
        Type(f.TB_Q2AxialEffort, "-20")
        Assert.Equal("Traction", f.L_Q2IndicN.Text)
        Type(f.TB_Q2AxialEffort, "20")
        Assert.Equal("Compression", f.L_Q2IndicN.Text)
        Assert.Equal(20.0, Chargement.Q2AxialEffort)
        ' Each load's box stays disabled until its check box is ticked.
        Assert.False(f.TB_Q2zzPointLoad.Enabled)
        f.CB_Q2zzPointLoad.Checked = True
        Assert.True(f.TB_Q2zzPointLoad.Enabled)
        Type(f.TB_Q2zzPointLoad, "12")
        f.CB_Q2zzEndMoments.Checked = True
        Type(f.TB_Q2zzMl, "3")
        Type(f.TB_Q2zzMr, "-4")
        Assert.Equal({12.0, 3.0, -4.0}, {Chargement.Q2zzPointLoad, Chargement.Q2zzMl, Chargement.Q2zzMr})
        Using bmp = Snapshot(f.PB_Q2zz)
            ' Strongly red pixels mean R above 200 with G and B below 80, and more than 10 of them
            ' count as a drawn diagram.
            Dim red = Pixels(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height), 2).Count(Function(p) p.R > 200 AndAlso p.G < 80 AndAlso p.B < 80)
            Assert.True(red > 10, "red pixels: " & red)
        End Using
        ' Unticking writes "0" back into the box and zeroes the model value, and unticking end
        ' moments clears Mr too.
        f.CB_Q2zzPointLoad.Checked = False
        Assert.Equal("0", f.TB_Q2zzPointLoad.Text)
        Assert.Equal(0.0, Chargement.Q2zzPointLoad)
        f.CB_Q2zzEndMoments.Checked = False
        Assert.Equal(0.0, Chargement.Q2zzMr)
        f.Close()
    End Sub

End Class

''' <summary>
''' Checks the calculation rules against values worked out by hand: section formulas, yield and
''' ultimate strength by standard, grade and thickness, and the bending moment along the member.
''' </summary>
Public Class RulesTests

    <Fact>
    Public Sub SectionFormulasMatchValuesWorkedByHand()
        ' Tube 100 x 10: A = pi (100^2 - 80^2) / 4 mm2, I = pi (100^4 - 80^4) / 64 mm4.
        Assert.Equal(28.274, AireCHS(100, 10), 3)
        Assert.Equal(289.812, InertieCHS(100, 10), 3)
        ' Results are in cm units from mm inputs. The elastic modulus is I / (D / 2) = 2 898 119 /
        ' 50 = 57 962 mm3 = 57.962 cm3, and the plastic one is (100^3 - 80^3) / 6 = 81 333 mm3 =
        ' 81.333 cm3.
        Assert.Equal(57.962, Module_flexion_elCHS(100, 10), 3)
        Assert.Equal(81.333, Module_flexion_plCHS(100, 10), 3)
        ' Sharp-cornered box 200 x 100 x 10: outer minus inner rectangle.
        Assert.Equal(56.0, AireRHS(200, 100, 10, 0, 0), 3)
        ' For example, Iyy = (100 x 200^3 - 80 x 180^3) / 12 = 27 786 667 mm4 = 2778.667 cm4, and
        ' plastic yy = (100 x 200^2 - 80 x 180^2) / 4 = 352 cm3.
        Assert.Equal(2778.667, Inertie_yyRHS(200, 100, 10, 0, 0), 3)
        Assert.Equal(898.667, Inertie_zzRHS(200, 100, 10, 0, 0), 3)
        Assert.Equal(277.867, Module_flexion_el_yyRHS(200, 100, 10, 0, 0), 3)
        Assert.Equal(352.0, Module_flexion_pl_yyRHS(200, 100, 10, 0, 0), 3)
        Assert.Equal(212.0, Module_flexion_pl_zzRHS(200, 100, 10, 0, 0), 3)
        ' Rounded corners take (4 - pi)(ro^2 - ri^2) off the area.
        Assert.Equal(56.0 - (4 - Math.PI) * (225 - 100) / 100, AireRHS(200, 100, 10, 10, 15), 6)
        ' Ellipse 200 x 100 x 10: A = pi (200 x 100 - 180 x 80) / 4.
        Assert.Equal(43.982, AireEHS(200, 100, 10), 3)
        ' Iyy = pi (100 x 200^3 - 80 x 180^3) / 64 = 1636.770 cm4, and plastic yy = (100 x 200^2 -
        ' 80 x 180^2) / 6 = 234.667 cm3.
        Assert.Equal(1636.770, Inertie_yyEHS(200, 100, 10), 3)
        Assert.Equal(234.667, Module_flexion_pl_yyEHS(200, 100, 10), 3)
        ' An ellipse with equal axes must give the circle's area.
        Assert.Equal(AireCHS(100, 10), AireEHS(100, 100, 10), 9)
    End Sub

    <Fact>
    Public Sub YieldStrengthFollowsTheThicknessBandsOfEachStandard()
        Dim f = OpenMain()
        ' Sets grade, standard and thickness, sets fy to -1, then calls the private
        ' Attribution_fy_fu by reflection. A -1 left afterwards means that no thickness band
        ' matched.
        Dim assign = Sub(grade As Integer, norme As Integer, t As Double)
                         Profile_choisi.Nuance = grade
                         Profile_choisi.Norme = norme
                         Profile_choisi.Section.Epaisseur = t
                         Profile_choisi.fy = -1
                         GetType(Form1).GetMethod("Attribution_fy_fu", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
                     End Sub
        ' Each case is (grade, standard, thickness, fy, fu). Pairs such as 3.0 and 3.01, or 16.0
        ' and 16.01, sit on both sides of a band edge. For S355 under EN 10210, 16.0 still gives
        ' fy 355 and 16.01 gives 345, so each upper limit belongs to its own band.
        Dim cases = {(355, 10210, 3.0, 355.0, 510.0), (355, 10210, 3.01, 355.0, 470.0), (355, 10210, 16.0, 355.0, 470.0), (355, 10210, 16.01, 345.0, 470.0),
                     (355, 10210, 120.0, 295.0, 450.0), (235, 10210, 100.01, 195.0, 350.0), (420, 10210, 65.0, 390.0, 520.0),
                     (355, 10219, 40.0, 345.0, 470.0), (420, 10219, 16.0, 420.0, 500.0), (460, 10219, 16.01, 440.0, 530.0), (275, 10219, 3.0, 275.0, 430.0)}
        For Each c In cases
            assign(c.Item1, c.Item2, c.Item3)
            Assert.Equal((c.Item4, c.Item5), (Profile_choisi.fy, Profile_choisi.fu))
            ' E is expected to be 210000 after every call.
            Assert.Equal(210000, Profile_choisi.E)
        Next
        ' Past the last band of EN 10219 no strength is given.
        assign(355, 10219, 40.01)
        Assert.Equal(-1.0, Profile_choisi.fy)
        f.Close()
    End Sub

    <Fact>
    Public Sub MomentAlongTheMemberForEachLoadShape()
        Dim f = OpenMain()
        ' Moment_selon_x takes position as a fraction of length, then distributed load, point load
        ' and the two end moments. With length 4, 2 x 4^2 / 8 = 4 and 10 x 4 / 4 = 10.
        Poutre.Longueur = 4
        ' Distributed load: p L^2 / 8 at midspan, 0 at the ends.
        Assert.Equal(4.0, CDbl(f.Moment_selon_x(0.5, 2, 0, 0, 0)), 9)
        Assert.Equal(0.0, CDbl(f.Moment_selon_x(1, 2, 0, 0, 0)), 6)
        ' Point load at midspan: F L / 4 at midspan, F L / 8 at the quarter points.
        Assert.Equal(10.0, CDbl(f.Moment_selon_x(0.5, 0, 10, 0, 0)), 9)
        Assert.Equal(5.0, CDbl(f.Moment_selon_x(0.25, 0, 10, 0, 0)), 9)
        Assert.Equal(5.0, CDbl(f.Moment_selon_x(0.75, 0, 10, 0, 0)), 6)
        ' End moments: linear from Ml to Mr.
        Assert.Equal(3.0, CDbl(f.Moment_selon_x(0, 0, 0, 3, -5)), 9)
        ' Midway between 3 and -5 the linear moment is -1.
        Assert.Equal(-1.0, CDbl(f.Moment_selon_x(0.5, 0, 0, 3, -5)), 9)
        Assert.Equal(-5.0, CDbl(f.Moment_selon_x(1, 0, 0, 3, -5)), 6)
        f.Close()
    End Sub

End Class
