''' <summary>
''' Parameters of the four solver programs, as frm_Calculation_Parameters shows them. The defaults
''' let a calculation run without the dialog ever opening.
''' </summary>
Public Class Cla_ParamCalcul
    ' Material, in kPa as the solver input files pair it with fy * 1000.
    Public Young_modulus As Integer = 210000000
    Public Poisson_ratio As Double = 0.3

    ' RHS critical local buckling.
    Public number_web_walls As Integer = 10
    Public number_flange_walls As Integer = 10
    Public number_corner_walls As Integer = 3
    Public halfwavelength_tolerance As Double = 0.01
    Public numbermax_iterations As Integer = 100

    ' RHS plastic load parameter: fibres of a web, a flange and a corner.
    Public numbfib_WaF As Integer = 2
    Public numbfib_WaW As Integer = 20
    Public numbfib_FaF As Integer = 20
    Public numbfib_FaW As Integer = 2
    Public numbfib_CaF As Integer = 4
    Public numbfib_CaW As Integer = 2
    Public numbermax_loadsteps As Integer = 100
    Public alpha As Double = 0.5
    Public numbermax_iterperstep As Integer = 50
    Public beta As Double = 0.5

    ' EHS elastic buckling.
    Public EHS_El_numbofwalls As Integer = 100
    Public EHS_EL_maxnumbsteps As Integer = 100
    Public EHS_EL_parameter As Double = 0.5
    Public EHS_EL_export As Integer = 1

    ' EHS plastic load parameter: the walls must be a multiple of 4, the fibres two layers of t/2.
    Public EHS_Pl_numbofwalls As Integer = 100
    Public EHS_Pl_numboffibers As Integer = 2
    Public EHS_Pl_maxnumbloadsteps As Integer = 100
    Public EHS_Pl_alpha As Double = 0.5
    Public EHS_Pl_maxnumbitersteps As Integer = 50
    Public EHS_Pl_beta As Double = 0.5
    Public EHS_Pl_export As Integer = 1

    ' Elliptical local reduction: strength-based or deformation-based method, one of them holds.
    Public StrBMethod As Boolean = True
    Public DefBMethod As Boolean = False
End Class
