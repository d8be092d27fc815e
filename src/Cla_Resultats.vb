''' <summary>
''' Results of a calculation. Positions i = 0..10 lie at x = i * L / 10, combinations 0..3.
''' </summary>
Public Class Cla_Resultats
    ' Largest number of mid-line points a buckling mode may hold; the slot after the last one stays 0.
    Public Const MAX_POINTS_MODE As Integer = 4000

    Public efforts(10, 3, 2) As Double
    Public alpha_cri(10, 3) As Double
    Public alpha_pla(10, 3) As Double
    Public alpha_ela(10, 3) As Double
    Public RHS_lambdaL(10, 3) As Double
    Public RHS_lambda0(10, 3) As Double
    Public RHS_KhiL(10, 3) As Double
    Public R_crGy(10, 3) As Double
    Public R_crGz(10, 3) As Double
    Public RHS_KhiLRel_min(3) As Double
    Public EHS_psi(3) As Double
    Public max_comb(3, 2) As Double
    Public caract_fict(3, 3) As Double
    ' Buckled outline: x, y, x buckled, y buckled for each point.
    Public def_mod(10, 3, 3, MAX_POINTS_MODE) As Double
    Public comb_def As Integer
    Public pos_def As Integer
    Public RHS_KhiLRel_min_prep As Double
    Public RHS_lambdaGy As Double
    Public RHS_lambdaGz As Double
    Public EHS_LambdaG As Double
    Public RHS_KhiGy As Double
    Public RHS_KhiGz As Double
    Public RHS_KhiG As Double
    Public sigma_el_min As Double
    Public sigma_el_max As Double
End Class

''' <summary>
''' Component indexes of Cla_Resultats.efforts.
''' </summary>
Public Enum Position
    AXIAL = 0
    MOMENT_Y = 1
    MOMENT_Z = 2
End Enum
