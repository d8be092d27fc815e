''' <summary>
''' Gathers the selected language, the chosen steel profile's grade, strengths, standard and section
''' dimensions, the beam length and partial factors, and the permanent and two traffic load cases
''' into one label-to-text dictionary. It reads the shared values Langue, Profile_choisi, Poutre and
''' Chargement, so these must be set before it is called, and each call copies their current values.
''' </summary>
Module Mod_Recap_donnees

    ''' <summary>
    ''' Add throws on a repeated key, so every label must stay unique. Numeric values are stored as
    ''' strings through implicit conversion.
    ''' </summary>
    Public Function Recap_donnees() As Dictionary(Of String, String)

        ' A new dictionary is built on every call, so a caller can change the one it receives
        ' without affecting the next recap.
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
        ' Reading Section.Nom goes through Section, so a profile whose Section is Nothing makes
        ' the call fail with a NullReferenceException before anything is returned.
        Donnees.Add("SECTION", Profile_choisi.Section.Nom)
        Donnees.Add("HAUTEUR", Profile_choisi.Section.Hauteur)
        Donnees.Add("LARGEUR", Profile_choisi.Section.Largeur)
        Donnees.Add("EPAISSEUR", Profile_choisi.Section.Epaisseur)
        Donnees.Add("RAYON INT", Profile_choisi.Section.Rayon_int)
        Donnees.Add("RAYON OUT", Profile_choisi.Section.Rayon_out)
        'geometric
        Donnees.Add("LONGUEUR", Poutre.Longueur)
        'partial factor
        Donnees.Add("GAMMA G SUP", Poutre.GammaGsup)
        Donnees.Add("GAMMA G INF", Poutre.GammaGinf)
        Donnees.Add("GAMMA Q", Poutre.GammaQ)
        Donnees.Add("PSI01", Poutre.Psi01)
        Donnees.Add("PSI02", Poutre.Psi02)
        Donnees.Add("GAMMA M0", Poutre.GammaM0)
        Donnees.Add("GAMMA M1", Poutre.GammaM1)
        'chargement
        Donnees.Add("G AXIAL EFFORT", Chargement.GAxialEffort)
        ' Each load group lists the axial effort, then for the YY and ZZ axes a distributed load,
        ' a point load, ML and MR. Labels differ only by the prefix G, Q1 or Q2 and the axis,
        ' which keeps them unique across the three groups.
        Donnees.Add("GYY DIS LOAD", Chargement.GyyDisLoad)
        Donnees.Add("GYY POINT LOAD", Chargement.GyyPointLoad)
        Donnees.Add("GYY ML", Chargement.GyyMl)
        Donnees.Add("GYY MR", Chargement.GyyMr)
        Donnees.Add("GZZ DIS LOAD", Chargement.GzzDisLoad)
        Donnees.Add("GZZ POINT LOAD", Chargement.GzzPointLoad)
        Donnees.Add("GZZ ML", Chargement.GzzMl)
        Donnees.Add("GZZ MR", Chargement.GzzMr)
        'chargement 1 de trafic
        Donnees.Add("Q1 AXIAL EFFORT", Chargement.Q1AxialEffort)
        Donnees.Add("Q1YY DIS LOAD", Chargement.Q1yyDisLoad)
        Donnees.Add("Q1YY POINT LOAD", Chargement.Q1yyPointLoad)
        Donnees.Add("Q1YY ML", Chargement.Q1yyMl)
        Donnees.Add("Q1YY MR", Chargement.Q1yyMr)
        Donnees.Add("Q1ZZ DIS LOAD", Chargement.Q1zzDisLoad)
        Donnees.Add("Q1ZZ POINT LOAD", Chargement.Q1zzPointLoad)
        Donnees.Add("Q1ZZ ML", Chargement.Q1zzMl)
        Donnees.Add("Q1ZZ MR", Chargement.Q1zzMr)
        'chargement 2 de trafic
        Donnees.Add("Q2 AXIAL EFFORT", Chargement.Q2AxialEffort)
        Donnees.Add("Q2YY DIS LOAD", Chargement.Q2yyDisLoad)
        Donnees.Add("Q2YY POINT LOAD", Chargement.Q2yyPointLoad)
        Donnees.Add("Q2YY ML", Chargement.Q2yyMl)
        Donnees.Add("Q2YY MR", Chargement.Q2yyMr)
        Donnees.Add("Q2ZZ DIS LOAD", Chargement.Q2zzDisLoad)
        Donnees.Add("Q2ZZ POINT LOAD", Chargement.Q2zzPointLoad)
        Donnees.Add("Q2ZZ ML", Chargement.Q2zzMl)
        Donnees.Add("Q2ZZ MR", Chargement.Q2zzMr)

        ' An exception from any Add leaves the function, so a caller never receives a partly
        ' filled dictionary.
        Return Donnees

    End Function
End Module
