''' <summary>
''' Holds a section's name, its dimensions in millimetres and its properties as display text; the
''' second constructor copies each field of another instance.
''' </summary>
Public Class Cla_Section
    Public Nom As String
    ' Dimensions in mm.
    Public Hauteur As Double
    Public Largeur As Double
    Public Epaisseur As Double
    Public Rayon_int As Double
    Public Rayon_out As Double
    ' Section properties as shown (cm2, cm3, cm4), rounded to two decimals.
    Public A As String
    Public Wely As String
    Public Welz As String
    Public Wply As String
    Public Wplz As String
    Public Iy As String
    Public Iz As String

    ''' <summary>
    ''' Leaves the dimensions at 0 and the strings Nothing.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(other As Cla_Section)
        Nom = other.Nom
        Hauteur = other.Hauteur
        Largeur = other.Largeur
        Epaisseur = other.Epaisseur
        Rayon_int = other.Rayon_int
        Rayon_out = other.Rayon_out
        A = other.A
        Wely = other.Wely
        Welz = other.Welz
        Wply = other.Wply
        Wplz = other.Wplz
        Iy = other.Iy
        Iz = other.Iz
    End Sub

End Class
