Public Class Cla_Chargement
    ' Axial efforts in kN, positive in compression.
    Public GAxialEffort As Double
    Public Q1AxialEffort As Double
    Public Q2AxialEffort As Double
    ' Per load and axis: distributed load (kN/m), point load at midspan (kN), end moments (kN.m).
    Public GyyDisLoad As Double, GyyPointLoad As Double, GyyMl As Double, GyyMr As Double
    Public GzzDisLoad As Double, GzzPointLoad As Double, GzzMl As Double, GzzMr As Double
    Public Q1yyDisLoad As Double, Q1yyPointLoad As Double, Q1yyMl As Double, Q1yyMr As Double
    Public Q1zzDisLoad As Double, Q1zzPointLoad As Double, Q1zzMl As Double, Q1zzMr As Double
    Public Q2yyDisLoad As Double, Q2yyPointLoad As Double, Q2yyMl As Double, Q2yyMr As Double
    Public Q2zzDisLoad As Double, Q2zzPointLoad As Double, Q2zzMl As Double, Q2zzMr As Double
    Public Q1_unloaded As Boolean
    Public Q2_unloaded As Boolean
    Public axe_y_unloaded As Boolean
    Public axe_z_unloaded As Boolean
End Class
