Option Strict On

Module Mod_Formules
    ''' <summary>
    ''' Shared by every formula below. Dimensions enter in mm and each result is scaled to cm units
    ''' (cm², cm⁴, cm³, cm) by its divisor.
    ''' </summary>
    Private Const PI As Double = Math.PI

    '+------------+
    '| Profil CHS |
    '+------------+

    Public Function AireCHS(ByVal d As Double, ByVal t As Double) As Double
        ' Calul de l'aire du profil
        ' Variables d'entrée:
        ' d   diamètre extérieur du tube
        ' t   épaisseur de la paroi du tube
        Dim R As Double = PI * (d ^ 2 - (d - 2 * t) ^ 2) / 400

        ' Ring area pi/4·(d² − (d−2t)²) in mm²; the extra /100 gives cm². Example: d = 100, t = 5
        ' gives 1900·pi/400 ≈ 14.92 cm².
        Return R
    End Function

    ''' <summary>
    ''' pi/64·(d⁴ − (d−2t)⁴) in mm⁴, then /10000 for cm⁴, hence 640000. Example: d = 100, t = 5
    ''' gives ≈ 168.8 cm⁴.
    ''' </summary>
    Public Function InertieCHS(ByVal d As Double, ByVal t As Double) As Double
        ' Calucl du moment d'inertie
        ' Variables d'entrée:
        ' d   diamètre extérieur du tube
        ' t   épaisseur de la paroi du tube
        Dim R As Double = PI * (d ^ 4 - (d - 2 * t) ^ 4) / 640000

        Return R
    End Function

    Public Function Rayon_girationCHS(ByVal d As Double, ByVal t As Double) As Double
        ' Calul du rayon de giration
        ' Variables d'entrée:
        ' d   diamètre extérieur du tube
        ' t   épaisseur de la paroi du tube
        Dim R As Double = (InertieCHS(d, t) / AireCHS(d, t)) ^ 0.5

        Return R
    End Function


    ''' <summary>
    ''' I/(d/2) with d taken from mm to cm, i.e. I/(d/20) = 20·I/d in cm³. Example: 20·168.8/100 ≈
    ''' 33.8 cm³.
    ''' </summary>
    Public Function Module_flexion_elCHS(ByVal d As Double, ByVal t As Double) As Double
        ' Calcul du module de flexion élastique
        ' Variables d'entrée:
        ' d   diamètre extérieur du tube
        ' t   épaisseur de la paroi du tube
        Dim R As Double = 20 * InertieCHS(d, t) / d

        Return R
    End Function

    ''' <summary>
    ''' (d³ − (d−2t)³)/6 in mm³, /1000 gives cm³. Example: d = 100, t = 5 gives 271000/6000 ≈ 45.2
    ''' cm³.
    ''' </summary>
    Public Function Module_flexion_plCHS(ByVal d As Double, ByVal t As Double) As Double
        ' Calcul du module de flexion plastique
        ' Variables d'entrée:
        ' d   diamètre extérieur du tube
        ' t   épaisseur de la paroi du tube
        Dim R As Double = (d ^ 3 - (d - 2 * t) ^ 3) / 6000

        Return R
    End Function

    '+------------+
    '| Profil RHS |
    '+------------+
    'h largeur extérieur du profil
    'w epaisseur extérieur du  profil'
    'ri rayon interne
    'ro rayon externe


    Public Function AireRHS(ByVal h As Double, ByVal w As Double, ByVal t As Double, ByVal ri As Double, ByVal ro As Double) As Double
        ' Calul de l'aire du profil
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil
        ' ro    rayon externe
        ' ri    rayon interne

        Dim R As Double = (2 * t * (h + w - 2 * t) - (4 - PI) * (ro ^ 2 - ri ^ 2)) / 100

        ' Flat walls 2t(h+w−2t) less the four corner pieces (1 − pi/4)·r² left outside each
        ' rounding, outer minus inner; mm² /100 gives cm².
        Return R
    End Function

    Public Function Inertie_yyRHS(ByVal h As Double, ByVal w As Double, ByVal t As Double, ByVal ri As Double, ByVal ro As Double) As Double
        ' Calcul du moment d'inertie
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil
        ' ro    rayon externe
        ' ri    rayon interne

        Dim A3 As Double = (4 - PI) / 4 * ro ^ 2
        Dim A4 As Double = (4 - PI) / 4 * ri ^ 2
        ' Centroid of one corner piece from the axis: half the depth less its distance from the
        ' sharp corner, r·(10−3pi)/(12−3pi). Example: r = 10, h = 200 gives 100 − 2.23 ≈ 97.77 mm.
        Dim Yc3 As Double = h / 2 - ro * (10 - 3 * PI) / (12 - 3 * PI)
        Dim Yc4 As Double = (h - 2 * t) / 2 - ri * (10 - 3 * PI) / (12 - 3 * PI)
        ' Own second moment of each corner piece; it grows with r⁴.
        Dim I3 As Double = 0.0075451156415966 * ro ^ 4
        Dim I4 As Double = 0.0075451156415966 * ri ^ 4

        ' Outer rectangle minus inner rectangle, then four outer corner pieces taken off and four
        ' inner ones put back by the parallel-axis rule I + A·c²; mm⁴ /10000 gives cm⁴.
        Dim R As Double = (w * h ^ 3 / 12 - (w - 2 * t) * (h - 2 * t) ^ 3 / 12 _
                           - 4 * (I3 + A3 * Yc3 ^ 2) + 4 * (I4 + A4 * Yc4 ^ 2)) / 10000

        Return R
    End Function

    ''' <summary>
    ''' Same construction as Inertie_yyRHS with h and w swapped, so w is the depth for the zz axis.
    ''' </summary>
    Public Function Inertie_zzRHS(ByVal h As Double, ByVal w As Double, ByVal t As Double, ByVal ri As Double, ByVal ro As Double) As Double
        ' Calcul du moment d'inertie
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil
        ' ro    rayon externe
        ' ri    rayon interne

        Dim A3 As Double = (4 - PI) / 4 * ro ^ 2
        Dim A4 As Double = (4 - PI) / 4 * ri ^ 2
        Dim Zc3 As Double = w / 2 - ro * (10 - 3 * PI) / (12 - 3 * PI)
        Dim Zc4 As Double = (w - 2 * t) / 2 - ri * (10 - 3 * PI) / (12 - 3 * PI)
        Dim I3 As Double = 0.0075451156415966 * ro ^ 4
        Dim I4 As Double = 0.0075451156415966 * ri ^ 4

        Dim R As Double = (h * w ^ 3 / 12 - (h - 2 * t) * (w - 2 * t) ^ 3 / 12 _
                           - 4 * (I3 + A3 * Zc3 ^ 2) + 4 * (I4 + A4 * Zc4 ^ 2)) / 10000

        Return R
    End Function

    Public Function Rayon_giration_yyRHS(ByVal h As Double, ByVal w As Double, ByVal t As Double, ByVal ri As Double, ByVal ro As Double) As Double
        ' Calcul du rayon de giration
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil
        ' ro    rayon externe
        ' ri    rayon interne

        Dim Ayy As Double = AireRHS(h, w, t, ri, ro)
        Dim Iyy As Double = Inertie_yyRHS(h, w, t, ri, ro)

        Dim R As Double = (Iyy / Ayy) ^ 0.5

        Return R
    End Function


    Public Function Rayon_giration_zzRHS(ByVal h As Double, ByVal w As Double, ByVal t As Double, ByVal ri As Double, ByVal ro As Double) As Double
        ' Calcul du rayon de giration
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil
        ' ro    rayon externe
        ' ri    rayon interne

        Dim Ayy As Double = AireRHS(h, w, t, ri, ro)
        ' Both RHS radii divide by the same area; only the inertia changes.
        Dim Izz As Double = Inertie_zzRHS(h, w, t, ri, ro)

        Dim R As Double = (Izz / Ayy) ^ 0.5

        Return R
    End Function

    ''' <summary>
    ''' Depth h converted to cm and halved is h/20, so I/(h/20) = 20·I/h in cm³. The zz version uses
    ''' w instead.
    ''' </summary>
    Public Function Module_flexion_el_yyRHS(ByVal h As Double, ByVal w As Double, ByVal t As Double, ByVal ri As Double, ByVal ro As Double) As Double
        ' Calcul du module de flexion élastique
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil
        ' ro    rayon externe
        ' ri    rayon interne
        Dim Iyy As Double = Inertie_yyRHS(h, w, t, ri, ro)
        Dim R As Double = 20 * Iyy / h

        Return R
    End Function

    Public Function Module_flexion_el_zzRHS(ByVal h As Double, ByVal w As Double, ByVal t As Double, ByVal ri As Double, ByVal ro As Double) As Double
        ' Calcul du module de flexion élastique
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil
        ' ro    rayon externe
        ' ri    rayon interne
        Dim Izz As Double = Inertie_zzRHS(h, w, t, ri, ro)
        Dim R As Double = 20 * Izz / w

        Return R
    End Function

    Public Function Module_flexion_pl_yyRHS(ByVal h As Double, ByVal w As Double, ByVal t As Double, ByVal ri As Double, ByVal ro As Double) As Double
        ' Calcul du module de flexion plastique
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil
        ' ro    rayon externe
        ' ri    rayon interne
        Dim A3 As Double = (4 - PI) / 4 * ro ^ 2
        Dim A4 As Double = (4 - PI) / 4 * ri ^ 2
        Dim Yc3 As Double = h / 2 - ro * (10 - 3 * PI) / (12 - 3 * PI)
        Dim Yc4 As Double = (h - 2 * t) / 2 - ri * (10 - 3 * PI) / (12 - 3 * PI)
        Dim I3 As Double = 0.0075451156415966 * ro ^ 4
        Dim I4 As Double = 0.0075451156415966 * ri ^ 4
        ' Sum of area times lever arm: w·h²/4 for the full rectangle minus the hollow, then four
        ' corner pieces at lever arm Yc3 taken off and four at Yc4 put back; mm³ /1000 gives cm³.
        Dim R As Double = (w * h ^ 2 / 4 - (w - 2 * t) * (h - 2 * t) ^ 2 / 4 _
                           - 4 * A3 * Yc3 + 4 * A4 * Yc4) / 1000

        Return R
    End Function

    ''' <summary>
    ''' Same as the yy plastic modulus with h and w swapped.
    ''' </summary>
    Public Function Module_flexion_pl_zzRHS(ByVal h As Double, ByVal w As Double, ByVal t As Double, ByVal ri As Double, ByVal ro As Double) As Double
        ' Calcul du module de flexion plastique
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil
        ' ro    rayon externe
        ' ri    rayon interne
        Dim A3 As Double = (4 - PI) / 4 * ro ^ 2
        Dim A4 As Double = (4 - PI) / 4 * ri ^ 2
        Dim Zc3 As Double = w / 2 - ro * (10 - 3 * PI) / (12 - 3 * PI)
        Dim Zc4 As Double = (w - 2 * t) / 2 - ri * (10 - 3 * PI) / (12 - 3 * PI)
        Dim I3 As Double = 0.0075451156415966 * ro ^ 4
        Dim I4 As Double = 0.0075451156415966 * ri ^ 4
        Dim R As Double = (h * w ^ 2 / 4 - (h - 2 * t) * (w - 2 * t) ^ 2 / 4 _
                           - 4 * A3 * Zc3 + 4 * A4 * Zc4) / 1000

        Return R
    End Function

    '+------------+
    '| Profil EHS |
    '+------------+
    'h largeur extérieur du profil
    'w epaisseur extérieur du  profil'

    Public Function AireEHS(ByVal h As Double, ByVal w As Double, ByVal t As Double) As Double
        ' Calul de l'aire du profil
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil

        Dim R As Double = (PI * (h * w - (h - 2 * t) * (w - 2 * t))) / 400

        ' Outer ellipse pi/4·h·w minus an inner one with each axis reduced by 2t; /400 gives cm².
        ' Example: h = 150, w = 75, t = 5 gives 2150·pi/400 ≈ 16.89 cm².
        Return R
    End Function

    ''' <summary>
    ''' pi/64·(w·h³ − inner term) in mm⁴, /10000 gives cm⁴; h is the depth for yy.
    ''' </summary>
    Public Function Inertie_yyEHS(ByVal h As Double, ByVal w As Double, ByVal t As Double) As Double
        ' Calucl du moment d'inertie
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil

        Dim R As Double = (w * h ^ 3 - (w - 2 * t) * (h - 2 * t) ^ 3) * PI / 640000

        Return R
    End Function

    ''' <summary>
    ''' As for yy with h and w swapped.
    ''' </summary>
    Public Function Inertie_zzEHS(ByVal h As Double, ByVal w As Double, ByVal t As Double) As Double
        ' Calcul du moment d'inertie
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil

        Dim R As Double = (h * w ^ 3 - (h - 2 * t) * (w - 2 * t) ^ 3) * PI / 640000

        Return R
    End Function

    Public Function Rayon_giration_yyEHS(ByVal h As Double, ByVal w As Double, ByVal t As Double) As Double
        ' Calcul du rayon de giration
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil

        Dim Ayy As Double = AireEHS(h, w, t)
        Dim Iyy As Double = Inertie_yyEHS(h, w, t)

        Dim R As Double = (Iyy / Ayy) ^ 0.5

        Return R
    End Function

    Public Function Rayon_giration_zzEHS(ByVal h As Double, ByVal w As Double, ByVal t As Double) As Double
        ' Calcul du rayon de giration
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil

        Dim Ayy As Double = AireEHS(h, w, t)
        Dim Izz As Double = Inertie_zzEHS(h, w, t)

        Dim R As Double = (Izz / Ayy) ^ 0.5

        Return R
    End Function

    Public Function Module_flexion_el_yyEHS(ByVal h As Double, ByVal w As Double, ByVal t As Double) As Double
        ' Calcul du module de flexion élastique autour de l'axe YY
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil

        Dim Iyy As Double = Inertie_yyEHS(h, w, t)
        ' 20·I/h converts half the depth from mm to cm, as for RHS.
        Dim R As Double = 20 * Iyy / h

        Return R
    End Function

    Public Function Module_flexion_el_zzEHS(ByVal h As Double, ByVal w As Double, ByVal t As Double) As Double
        ' Calcul du module de flexion élastique autour de l'axe ZZ
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil

        Dim Izz As Double = Inertie_zzEHS(h, w, t)
        Dim R As Double = 20 * Izz / w

        Return R
    End Function

    ''' <summary>
    ''' (h²·w − inner term)/6 in mm³, /1000 gives cm³.
    ''' </summary>
    Public Function Module_flexion_pl_yyEHS(ByVal h As Double, ByVal w As Double, ByVal t As Double) As Double
        ' Calcul du module de flexion autour de l'axe yy
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil

        Dim R As Double = (h ^ 2 * w - (h - 2 * t) ^ 2 * (w - 2 * t)) / 6000

        Return R
    End Function

    Public Function Module_flexion_pl_zzEHS(ByVal h As Double, ByVal w As Double, ByVal t As Double) As Double
        ' Calcul du module de flexion autour de l'axe ZZ
        ' Variables d'entrée:
        ' h     largeur extérieur du profil
        ' w     épaisseur extérieur du profil
        ' t     épaisseur de la paroi du profil

        Dim R As Double = (w ^ 2 * h - (w - 2 * t) ^ 2 * (h - 2 * t)) / 6000

        Return R
    End Function

    ''' <summary>
    ''' Normal stress at point (y, z): axial term plus both bending terms, each signed by the moment
    ''' and the coordinate. Units are those of the arguments. A zero A, Iy or Iz gives Infinity or
    ''' NaN, not an exception. The Double comes back boxed as Object.
    ''' </summary>
    Public Function Sigma(N As Double, My As Double, Mz As Double, A As Double, Iy As Double, Iz As Double, y As Double, z As Double) As Object
        Return N / A + My * y / Iy + Mz * z / Iz
    End Function
End Module
