Module Mod_Recap_donnees

    ''' <summary>
    ''' Add throws on a repeated key, so every label must stay unique. Numeric values are stored as
    ''' strings through implicit conversion.
    ''' </summary>
    Public Function Recap_donnees() As Dictionary(Of String, String)

        Dim Donnees As New Dictionary(Of String, String)
        'Données principales
        Donnees.Add("LANGUE", Langue)
        'profil
        Donnees.Add("STEEL GRADE", Profile_choisi.Nuance)
        ' Doubles become strings using the current culture, so 235.5 is written "235,5" when the
        ' decimal separator is a comma.
        Donnees.Add("FY", Profile_choisi.fy)
        Donnees.Add("FU", Profile_choisi.fu)
        Donnees.Add("EUR STAND", Profile_choisi.Norme)
        'section
        Donnees.Add("HOLLOW SECTION", Profile_choisi.HS)
        Donnees.Add("SECTION", Profile_choisi.Section.Nom)
        Donnees.Add("HAUTEUR", Profile_choisi.Section.Hauteur)
        Donnees.Add("LARGEUR", Profile_choisi.Section.Largeur)
        Donnees.Add("EPAISSEUR", Profile_choisi.Section.Epaisseur)
        Donnees.Add("RAYON INT", Profile_choisi.Section.Rayon_int)
        Donnees.Add("RAYON OUT", Profile_choisi.Section.Rayon_out)
        'geometric
        Donnees.Add("LONGUEUR", Poupoutre.Longueur)
        'partial factor
        Donnees.Add("GAMMA G SUP", Poupoutre.GammaGsup)
        Donnees.Add("GAMMA G INF", Poupoutre.GammaGinf)
        Donnees.Add("GAMMA Q", Poupoutre.GammaQ)
        Donnees.Add("PSI01", Poupoutre.Psi01)
        Donnees.Add("PSI02", Poupoutre.Psi02)
        Donnees.Add("GAMMA M0", Poupoutre.GammaM0)
        Donnees.Add("GAMMA M1", Poupoutre.GammaM1)
        'chargement
        Donnees.Add("G AXIAL EFFORT", Chachargement.GAxialEffort)
        Donnees.Add("GYY DIS LOAD", Chachargement.GyyDisLoad)
        Donnees.Add("GYY POINT LOAD", Chachargement.GyyPointLoad)
        Donnees.Add("GYY ML", Chachargement.GyyMl)
        Donnees.Add("GYY MR", Chachargement.GyyMr)
        Donnees.Add("GZZ DIS LOAD", Chachargement.GzzDisLoad)
        Donnees.Add("GZZ POINT LOAD", Chachargement.GzzPointLoad)
        Donnees.Add("GZZ ML", Chachargement.GzzMl)
        Donnees.Add("GZZ MR", Chachargement.GzzMr)
        'chargement 1 de trafic
        Donnees.Add("Q1 AXIAL EFFORT", Chachargement.Q1AxialEffort)
        Donnees.Add("Q1YY DIS LOAD", Chachargement.Q1yyDisLoad)
        Donnees.Add("Q1YY POINT LOAD", Chachargement.Q1yyPointLoad)
        Donnees.Add("Q1YY ML", Chachargement.Q1yyMl)
        Donnees.Add("Q1YY MR", Chachargement.Q1yyMr)
        Donnees.Add("Q1ZZ DIS LOAD", Chachargement.Q1zzDisLoad)
        Donnees.Add("Q1ZZ POINT LOAD", Chachargement.Q1zzPointLoad)
        Donnees.Add("Q1ZZ ML", Chachargement.Q1zzMl)
        Donnees.Add("Q1ZZ MR", Chachargement.Q1zzMr)
        'chargement 2 de trafic
        Donnees.Add("Q2 AXIAL EFFORT", Chachargement.Q2AxialEffort)
        Donnees.Add("Q2YY DIS LOAD", Chachargement.Q2yyDisLoad)
        Donnees.Add("Q2YY POINT LOAD", Chachargement.Q2yyPointLoad)
        Donnees.Add("Q2YY ML", Chachargement.Q2yyMl)
        Donnees.Add("Q2YY MR", Chachargement.Q2yyMr)
        Donnees.Add("Q2ZZ DIS LOAD", Chachargement.Q2zzDisLoad)
        Donnees.Add("Q2ZZ POINT LOAD", Chachargement.Q2zzPointLoad)
        Donnees.Add("Q2ZZ ML", Chachargement.Q2zzMl)
        Donnees.Add("Q2ZZ MR", Chachargement.Q2zzMr)

        Return Donnees

    End Function
End Module
