''' <summary>
''' Tests check the start page and the main window through their controls. Once shown, the start
''' page must leave the profile database and the load-parameter executable in Path_WorkRep, and its
''' menu must switch its button text to French. The main-window tests open Form1 with OpenMain,
''' which clicks ACCEPT on a fresh start page. They then check the chosen language, the loaded
''' profile list and the language menu toggles.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartPageCopiesTheInstallFilesAndSpeaksBothLanguages()
        Dim page As New frm_PageDemarrage
        page.Show()
        ' Pending messages are processed so that work queued while the page shows runs before the
        ' files are checked.
        Application.DoEvents()
        Assert.True(IO.File.Exists(Path_WorkRep & "/Bdd_CHS.csv"))
        Assert.True(IO.File.Exists(Path_WorkRep & "/RHS_Plastic_Load_Parameter/RHS_Plastic_Load_Parameter.exe"))
        Assert.Equal("ACCEPT", page.B_dem.Text)
        page.FrenchTSM.PerformClick()
        Assert.Equal("ACCEPTER", page.B_dem.Text)
        page.Close()
    End Sub

End Class

Public Class MainWindowTests

    <Fact>
    Public Sub AcceptOpensTheMainWindowInTheChosenLanguageWithTheProfilesLoaded()
        Dim f = OpenMain(french:=True)
        ' Accepting must also close the start page.
        Assert.Empty(Application.OpenForms.OfType(Of frm_PageDemarrage))
        Assert.Equal("Fichier", f.FileTSMI.Text)
        Assert.True(f.FrenchTSMI.Checked)
        Assert.True(f.RB_CHS.Checked)
        Assert.Equal(10210, Profile_choisi.Norme)
        Assert.Equal("Profil personnalisé...", f.LB_Profile.Items(0))
        ' The list holds 120 profiles plus the custom-profile entry at index 0.
        Assert.Equal(120 + 1, f.LB_Profile.Items.Count)
        ' The first real profile is selected, not the custom entry.
        Assert.Equal(1, f.LB_Profile.SelectedIndex)
        Assert.NotEqual("", f.TB_Aire.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub TheLanguageMenuSwitchesTheTextsAndReloadsTheList()
        Dim f = OpenMain()
        Assert.Equal("File", f.FileTSMI.Text)
        f.FrenchTSMI.PerformClick()
        Assert.Equal("Fichier", f.FileTSMI.Text)
        Assert.Equal("Charges", f.Tab_Loads.Text)
        Assert.Equal("Profil personnalisé...", f.LB_Profile.Items(0))
        ' The two language items behave as a pair, so checking French unchecks English.
        Assert.False(f.EnglishTSMI.Checked)
        f.EnglishTSMI.PerformClick()
        Assert.Equal("Loads", f.Tab_Loads.Text)
        Assert.Equal("Custom profile...", f.LB_Profile.Items(0))
        f.Close()
    End Sub

End Class
