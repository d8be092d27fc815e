''' <summary>
''' Drives the main form's File menu end to end, covering Save, Save As, Open, New and Close, each
''' through the dialogs it raises. Every test builds a fresh form with OpenMain and writes study
''' files under unique temporary names from StudyFile. Each test then checks the saved key = value
''' lines through Saved, or the globals the form fills, such as Nom_fichier, Langue, Poutre,
''' Chargement and Profile_choisi. The answers handed to WithAnswers follow the order in which the
''' menu action is expected to open its dialogs. Those globals outlive a form, so a second OpenMain
''' form is checked against what an earlier form saved.
''' </summary>
Public Class FileMenuTests

    Private Shared Function StudyFile() As String
        ' A new GUID per call keeps the tests from reading each other's study files.
        Return IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString & ".hls")
    End Function

    Private Shared Function Saved(path As String) As Dictionary(Of String, String)
        ' Each line is split at '=' and only parts 0 and 1 are kept, so a value holding '=' is cut
        ' there. A line with no '=' throws IndexOutOfRangeException, and a repeated key makes
        ' ToDictionary throw.
        Return IO.File.ReadAllLines(path).ToDictionary(Function(l) l.Split("="c)(0).Trim, Function(l) l.Split("="c)(1).Trim)
    End Function

    ''' <summary>
    ''' Mono's message box draws its text itself and keeps it in a field.
    ''' </summary>
    Private Shared Function MessageText(box As Form) As String
        ' If the runtime type has no such field, GetField returns Nothing and this call throws
        ' NullReferenceException.
        Return CStr(box.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
    End Function

    <Fact>
    Public Sub SaveAsAsksForAFileAndSaveRewritesItWithoutAsking()
        Dim f = OpenMain()
        Dim path = StudyFile()
        Type(f.TB_GAxialEffort, "150")
        ' The first Save has no file name yet, so a file chooser comes before the confirming box.
        ' A saved study is expected to hold 47 lines.
        WithAnswers(Sub() f.SaveTSMI.PerformClick(), ChooseFile(path), Click("OK"))
        Assert.Equal(47, IO.File.ReadAllLines(path).Length)
        Assert.Equal("150", Saved(path)("G AXIAL EFFORT"))
        Type(f.TB_GAxialEffort, "175")
        ' Once a name is known, Save writes straight to it, so only the confirmation is answered.
        WithAnswers(Sub() f.SaveTSMI.PerformClick(), Click("OK"))
        Assert.Equal("175", Saved(path)("G AXIAL EFFORT"))
        Dim other = StudyFile()
        WithAnswers(Sub() f.SaveAsTSMI.PerformClick(), ChooseFile(other), Click("OK"))
        ' Save As makes the newly chosen file the current one.
        Assert.Equal(other, Nom_fichier)
        ' Substring(2, 8) skips the first two characters of the SECTION value. The profile was
        ' never changed on this form, so its name is expected to be CHS 21.3.
        Assert.Equal("CHS 21.3", Saved(other)("SECTION").Substring(2, 8))
        f.Close()
    End Sub

    <Fact>
    Public Sub OpenReadsAStudyBackIntoEveryTab()
        Dim f = OpenMain()
        ' The study is saved in French so that reopening can be checked to restore the language
        ' and the menu captions.
        f.FrenchTSMI.PerformClick()
        f.RB_S420.Checked = True
        f.RB_EN10219.Checked = True
        f.RB_RHS.Checked = True
        f.LB_Profile.SelectedItem = "CFRHS 200x100x8"
        Type(f.TB_L, "7.5")
        Type(f.TB_GammaGsup, "1.5")
        Type(f.TB_GAxialEffort, "80")
        f.CB_GzzPointLoad.Checked = True
        Type(f.TB_GzzPointLoad, "12")
        f.CB_Q2yyEndMoments.Checked = True
        Type(f.TB_Q2yyMr, "-6")
        Dim path = StudyFile()
        WithAnswers(Sub() f.SaveAsTSMI.PerformClick(), ChooseFile(path), Click("OK"))
        f.Close()

        Dim g = OpenMain()
        ' A load ticked before opening is not in the file, so it goes.
        g.CB_GyyDisLoad.Checked = True
        Type(g.TB_GyyDisLoad, "5")
        WithAnswers(Sub() g.OpenTSMI.PerformClick(), ChooseFile(path))
        Assert.Equal("FRENCH", Langue)
        Assert.Equal("Fichier", g.FileTSMI.Text)
        Assert.True(g.RB_S420.Checked)
        Assert.True(g.RB_EN10219.Checked)
        Assert.True(g.RB_RHS.Checked)
        Assert.Equal("CFRHS 200x100x8", g.LB_Profile.SelectedItem)
        ' The area box must show the value recomputed from the reopened profile, rounded to 2
        ' decimals as the form formats it.
        Assert.Equal(Math.Round(AireRHS(200, 100, 8, 12, 20), 2).ToString, g.TB_Aire.Text)
        Assert.Equal((7.5, 1.5), (Poutre.Longueur, Poutre.GammaGsup))
        Assert.Equal("80", g.TB_GAxialEffort.Text)
        Assert.True(g.CB_GzzPointLoad.Checked)
        Assert.Equal(12.0, Chargement.GzzPointLoad)
        Assert.True(g.CB_Q2yyEndMoments.Checked)
        Assert.Equal(-6.0, Chargement.Q2yyMr)
        Assert.False(g.CB_GyyDisLoad.Checked)
        Assert.Equal(0.0, Chargement.GyyDisLoad)
        g.Close()
    End Sub

    <Fact>
    Public Sub OpenReadsACustomProfileBack()
        Dim f = OpenMain()
        ' Index 0 opens the custom-profile form, and CustomProfile answers it with size 150 and
        ' thickness 12.
        WithAnswers(Sub() f.LB_Profile.SelectedIndex = 0, CustomProfile("150", "12"))
        Dim path = StudyFile()
        WithAnswers(Sub() f.SaveAsTSMI.PerformClick(), ChooseFile(path), Click("OK"))
        f.Close()
        Dim g = OpenMain()
        WithAnswers(Sub() g.OpenTSMI.PerformClick(), ChooseFile(path))
        Assert.Equal(0, g.LB_Profile.SelectedIndex)
        ' A circular custom profile stores its single size as both height and width.
        Assert.Equal((150.0, 150.0, 12.0), (Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur))
        Assert.Equal(Math.Round(AireCHS(150, 12), 2).ToString, g.TB_Aire.Text)
        g.Close()
    End Sub

    <Fact>
    Public Sub AShortOrMalformedFileShowsTheErrorAndTheProgramGoesOn()
        Dim f = OpenMain()
        ' The first input is a single valid line. The second is 47 lines, the saved count, none of
        ' which has an '='.
        For Each content In {"LANGUE = ENGLISH", String.Join(vbCrLf, Enumerable.Repeat("LANGUE ENGLISH", 47))}
            Dim path = StudyFile()
            IO.File.WriteAllText(path, content)
            Dim message As String = Nothing
            ' The third answer reads the message box text before closing the box.
            WithAnswers(Sub() f.OpenTSMI.PerformClick(), ChooseFile(path),
                        Sub(d)
                            message = MessageText(d)
                            Click("OK")(d)
                        End Sub)
            Assert.StartsWith("Erreur : ", message)
        Next
        ' The form is still shown, so the error was reported without ending the program.
        Assert.True(f.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub ASaveThatCannotWriteShowsTheError()
        Dim f = OpenMain()
        ' A name that the program may not write to, here a folder's.
        Nom_fichier = IO.Path.GetTempPath
        Dim message As String = Nothing
        WithAnswers(Sub() f.SaveTSMI.PerformClick(),
                    Sub(d)
                        message = MessageText(d)
                        Click("OK")(d)
                    End Sub)
        Assert.StartsWith("Erreur : ", message)
        Assert.True(f.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub NewAsksWhetherToSaveThenResetsTheStudy()
        Dim f = OpenMain()
        f.RB_S460.Checked = True
        f.RB_SHS.Checked = True
        Type(f.TB_L, "9")
        Type(f.TB_GammaQ, "1.7")
        f.CB_GyyDisLoad.Checked = True
        Type(f.TB_GyyDisLoad, "5")
        ' Answering No skips saving, then New resets grade, standard, shape, profile, length,
        ' factors and loads.
        WithAnswers(Sub() f.NewTSMI.PerformClick(), Click("No"))
        Assert.Equal(235, Profile_choisi.Nuance)
        Assert.True(f.RB_EN10210.Checked)
        Assert.True(f.RB_CHS.Checked)
        Assert.Equal(1, f.LB_Profile.SelectedIndex)
        ' Length goes back to 0, GammaQ to its default of 1.5, and the unticked load to 0.
        Assert.Equal((0.0, 1.5, 0.0), (Poutre.Longueur, Poutre.GammaQ, Chargement.GyyDisLoad))
        Assert.False(f.CB_GyyDisLoad.Checked)
        f.Close()
    End Sub

    <Fact>
    Public Sub CloseAsksWhetherToSave()
        Dim f = OpenMain()
        ' Cancel keeps the form open, while No closes it without saving.
        WithAnswers(Sub() f.CloseTSMI.PerformClick(), Click("Cancel"))
        Assert.True(f.Visible)
        WithAnswers(Sub() f.CloseTSMI.PerformClick(), Click("No"))
        ' Closing may dispose the form or only hide it, so either state passes.
        Assert.True(f.IsDisposed OrElse Not f.Visible)

        Dim g = OpenMain()
        Dim path = StudyFile()
        ' Yes saves first, and the test expects a file chooser on this new form before the
        ' confirmation and the close.
        WithAnswers(Sub() g.CloseTSMI.PerformClick(), Click("Yes"), ChooseFile(path), Click("OK"))
        Assert.True(IO.File.Exists(path))
        Assert.True(g.IsDisposed OrElse Not g.Visible)
    End Sub

End Class
