''' <summary>
''' Holds the member length in metres and the Gamma and Psi factors as public fields.
''' </summary>
Public Class Cla_Poutre
    ' Length in m.
    Public Longueur As Double
    Public GammaGsup As Double
    Public GammaGinf As Double
    Public GammaQ As Double
    Public Psi01 As Double
    Public Psi02 As Double
    Public GammaM0 As Double
    Public GammaM1 As Double
End Class
