Public Class StartTests

    <Fact>
    Public Sub StartPageCopiesTheInstallFilesAndSpeaksBothLanguages()
        Dim page As New frm_PageDemarrage
        page.Show()
        Application.DoEvents()
        Assert.True(IO.File.Exists(Path_WorkRep & "/Bdd_CHS.csv"))
        Assert.True(IO.File.Exists(Path_WorkRep & "/RHS_Plastic_Load_Parameter/RHS_Plastic_Load_Parameter.exe"))
        Assert.Equal("ACCEPT", page.B_dem.Text)
        page.FrenchTSM.PerformClick()
        Assert.Equal("ACCEPTER", page.B_dem.Text)
        page.Close()
    End Sub

End Class
