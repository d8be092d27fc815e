Public Class CalculateTests

    Private Shared Function Number(box As TextBox) As Double
        Dim v As Double = CDbl(box.Text)
        Assert.False(Double.IsNaN(v) OrElse Double.IsInfinity(v), box.Name & " = " & box.Text)
        Return v
    End Function

    Private Shared Sub LoadBothAxes(f As Form1)
        Type(f.TB_GAxialEffort, "200")
        f.CB_GyyDisLoad.Checked = True
        Type(f.TB_GyyDisLoad, "4")
        f.CB_GzzPointLoad.Checked = True
        Type(f.TB_GzzPointLoad, "6")
    End Sub

    <Fact>
    Public Sub CalculateShowsFiniteLoadFactorsForCircularAndRectangular()
        Dim f = OpenMain()
        f.LB_Profile.SelectedIndex = 40
        LoadBothAxes(f)
        Calculate(f)
        Dim circular = Number(f.TB_ap)
        For Each box In {f.TB_ae, f.TB_ac, f.TB_loc_rs, f.TB_loc_if, f.TB_acGy, f.TB_glo_rsy, f.TB_glo_if}
            Number(box)
        Next
        Assert.True(f.B_CalcSheet.Enabled)

        f.RB_RHS.Checked = True
        f.LB_Profile.SelectedIndex = 60
        Calculate(f)
        Dim rectangular = Number(f.TB_ap)
        For Each box In {f.TB_ae, f.TB_ac, f.TB_loc_rs, f.TB_loc_if, f.TB_acGy, f.TB_glo_rsy, f.TB_glo_if}
            Number(box)
        Next
        Assert.NotEqual(circular, rectangular)
        f.Close()
    End Sub

End Class
