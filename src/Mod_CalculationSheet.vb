''' <summary>
''' Builds a calculation sheet for a beam by appending formatted lines to MyNote, then shows it in
''' frm_CalculationSheet. CreateAndShowCalculationSheet loads the language dictionary and creates
''' the note. It then calls CreateCalculationSheet, which writes a cover page and then, when
''' NiveauNDC is set, the input-parameter and result sections. Every writer goes through helpers
''' such as AddLigneNDC, AddTitre and AddImageNdC, which add to the module-level page budget
''' nbLignes and call SautePage when 52 units would be exceeded. Tables are opened by a "\TABLEAU"
''' line and closed by FinTableau, with each row opened by InitialiseLigne and then filled with
''' cells. DIC and MyNote must be set before any writer runs, because every label and line depends
''' on them.
''' </summary>
Module Mod_CalculationSheet
    ''' <summary>
    ''' Line units used so far on the current page. Helpers add fractional amounts (1 per text line,
    ''' 1.5 per table legend, about 1.2 or 1.6 per table row, the requested height per image), and
    ''' SautePage resets it to 0.
    ''' </summary>
    Public nbLignes As Double = 0
    ''' <summary>
    ''' Running figure number written into each image legend; it is reset to 0 at the start of every
    ''' build.
    ''' </summary>
    Dim nbFigures As Integer

    ''' <summary>
    ''' Page budget in line units; helpers start a new page when adding an item would take nbLignes
    ''' above this.
    ''' </summary>
    Public Const MAXLIGNEPPAG As Integer = 52
    ''' <summary>
    ''' Markup prefixes embedded at the start or middle of a line's text and passed through
    ''' unchanged to MyNote.AddLigneInRapport.
    ''' </summary>
    Const TABW2 = "\TW2"
    Const TABW3 = "\TW3"
    Const TAB01 = "\T40"
    Const TAB02 = "\T30"
    Const TAB03 = "\T50"
    Const TAB04 = "\T63"

    Const RAPPORTA4 As Double = 1.4142857142857144

    ''' <summary>
    ''' Running table number used by AddLegendeTableau; continuation legends reuse the current value
    ''' instead of incrementing it.
    ''' </summary>
    Dim nbTableaux As Integer

    ''' <summary>
    ''' Row height for ordinary table rows; InitialiseLigne charges about 1.2 line units for it.
    ''' </summary>
    Public Const HLIGNE As Single = 1.4!
    ''' <summary>
    ''' Row height for table header rows; InitialiseLigne charges 1.8 - 0.2 = 1.6 line units for it.
    ''' </summary>
    Public Const HLIGNEENTETE As Single = 1.8!

    ''' <summary>
    ''' Public list that is cleared at the start of every build and is not otherwise filled here.
    ''' </summary>
    Public LinesA3CR As New List(Of String)
    ''' <summary>
    ''' Translation table keyed by label codes such as "PARAMETERS". It is replaced on each show, so
    ''' every lookup reflects the current Langue; a missing key makes the indexer throw.
    ''' </summary>
    Private DIC As New Dictionary(Of String, String)

    ''' <summary>
    ''' The dictionary is loaded first and the note created before building, because every writer
    ''' reads DIC and MyNote. ShowDialog blocks until the form closes, and only then are the form
    ''' and the note disposed.
    ''' </summary>
    Sub CreateAndShowCalculationSheet()
        DIC = Dictionnaire(Langue)
        MyNote = New Cla_CalculationSheet("Arial", 1.5!, 3, 3)

        CreateCalculationSheet(True)

        frm_CalculationSheet.ShowDialog()
        frm_CalculationSheet.Dispose()
        MyNote.Dispose()

    End Sub
    ''' <summary>
    ''' Rebuilds the whole sheet from the current global inputs and results. It clears the note, the
    ''' title numbering and all counters first, so it can be called again on the existing MyNote to
    ''' regenerate the content.
    ''' </summary>
    Public Sub CreateCalculationSheet(IsCreated As Boolean)

        MyNote.Clear()
        nbFigures = 0
        MyNote.InitialisationTitres()

        LinesA3CR.Clear()
        nbFigures = 0
        nbTableaux = 0
        MyNote.EntetePrincipal = Company
        ' The separator is added only when both parts are non-blank. For example, "A" and "B" give
        ' "A - B", while "A" and "" give just "A".
        If Company.Trim <> "" And UserName.Trim <> "" Then MyNote.EntetePrincipal += " - "
        MyNote.EntetePrincipal += UserName
        MyNote.EnteteSecond = JobTitle
        If JobTitle.Trim <> "" And Reference.Trim <> "" Then MyNote.EnteteSecond += " - "
        MyNote.EnteteSecond += Reference

        EditionPageDeGarde()

        ' On entry to each section lcontinue is true, so each enabled section starts on a new page
        ' under its own level-1 title before its content.
        Dim lcontinue As Boolean = True

        'EDITION OF THE INPUT PARAMETES
        If NiveauNDC Then 'Récupération du choix d'édition
            If lcontinue Then
                SautePage()
                lcontinue = False
                AddTitre(1, DIC("PARAMETERS"))
            End If
            EditionParametres()
        End If

        'EDITION OF THE RESULTS
        lcontinue = True
        If NiveauNDC Then 'Récupération du choix d'édition
            If lcontinue Then
                SautePage()
                lcontinue = False
                AddTitre(1, DIC("RESULTS"))
            End If
            EditionResults()
        End If

    End Sub

    'Cover page
    Private Sub EditionPageDeGarde()
        ' The cover page starts on its own page. Its two document titles charge 5 and 2.5 line
        ' units through AddTitreDoc.
        SautePage()
        AddTitreDoc(0, DIC("CALSHEET").ToUpper)
        AddTitreDoc(1, JobTitle)
    End Sub
    'Parameters
    Private Sub EditionParametres()
        ' Writes the material, section and length lines, the section image and the section
        ' properties. It then writes the factor table and, on a new page, the loads per case (G,
        ' Q1, Q2), the governing combination formula and the internal-forces table.
        AddTitre(2, DIC("GENERALPAR"))
        AddLigneNDC(TABW2 + DIC("STEELGRADE") + " :" + TAB01 + "S" & Profile_choisi.Nuance)
        AddLigneNDC(TABW2 + DIC("EURSTAND") + " :" + TAB01 + "EN " & Profile_choisi.Norme)
        AddLigneNDC(TABW2 + DIC("SECTION") + " :" + TAB01 + Profile_choisi.Section.Nom)
        AddLigneNDC(TABW2 + DIC("LENGTH") + " :" + TAB01 + "L = " + Poutre.Longueur.ToString + " m")
        SauteLigne()
        AddImageNdC("SECTION", 80, 25, True, "Section", "")
        SauteLigne()
        AddLigneNDC(TABW3 + "A =" + TAB02 + Profile_choisi.Section.A.ToString + " cm\+2\=")
        ' Only "Circular" sections get single-column y-axis properties. Every other shape value
        ' gets two columns with the z-axis values after TAB03/TAB04.
        If Profile_choisi.HS = "Circular" Then
            AddLigneNDC(TABW3 + "W\-el,y\= =" + TAB02 + Profile_choisi.Section.Wely.ToString + " cm\+3\=")
            AddLigneNDC(TABW3 + "W\-pl,y\= =" + TAB02 + Profile_choisi.Section.Wply.ToString + " cm\+3\=")
            AddLigneNDC(TABW3 + "I\-y\= =" + TAB02 + Profile_choisi.Section.Iy.ToString + " cm\+4\=")
        Else
            AddLigneNDC(TABW3 + "W\-el,y\= =" + TAB02 + Profile_choisi.Section.Wely.ToString + " cm\+3\=" + TAB03 + "W\-el,z\= =" + TAB04 + Profile_choisi.Section.Welz.ToString + " cm\+3\=")
            AddLigneNDC(TABW3 + "W\-pl,y\= =" + TAB02 + Profile_choisi.Section.Wply.ToString + " cm\+3\=" + TAB03 + "W\-pl,z\= =" + TAB04 + Profile_choisi.Section.Wplz.ToString + " cm\+3\=")
            AddLigneNDC(TABW3 + "I\-y\= =" + TAB02 + Profile_choisi.Section.Iy.ToString + " cm\+4\=" + TAB03 + "I\-z\= =" + TAB04 + Profile_choisi.Section.Iz.ToString + " cm\+4\=")
        End If
        SauteLigne()
        SauteLigne()
        AddTitre(2, DIC("DESIGNPAR"))
        SauteLigne()
        EditionTableauParam()
        SautePage()
        AddTitre(2, DIC("LOADS")) : AddTitre(3, "G")
        ' compt counts how many load lines this case printed, so that a case with every value at
        ' zero still gets one INDCHAR line under its heading.
        Dim compt As Integer = 0
        If Chargement.GAxialEffort <> 0 Then AddLigneNDC(TABW3 + "N =" + TAB02 + Chargement.GAxialEffort.ToString + " kN") : compt += 1
        If Chargement.GyyDisLoad <> 0 Then AddLigneNDC(TABW3 + "p\-y\= =" + TAB02 + Chargement.GyyDisLoad.ToString + " kN/m") : compt += 1
        If Chargement.GyyPointLoad <> 0 Then AddLigneNDC(TABW3 + "F\-y\= =" + TAB02 + Chargement.GyyPointLoad.ToString + " kN") : compt += 1
        ' A single line carries both end moments, so it is printed when either end is nonzero,
        ' e.g. Ml = 0 and Mr = 12 prints "0 kN.m" and "12 kN.m".
        If Chargement.GyyMl <> 0 Or Chargement.GyyMr <> 0 Then AddLigneNDC(TABW3 + "M\-y,l\= =" + TAB02 + Chargement.GyyMl.ToString + " kN.m" + TAB03 + "M\-y,r\= =" + TAB04 + Chargement.GyyMr.ToString + " kN.m") : compt += 1
        If Chargement.GzzDisLoad <> 0 Then AddLigneNDC(TABW3 + "p\-z\= =" + TAB02 + Chargement.GzzDisLoad.ToString + " kN/m") : compt += 1
        If Chargement.GzzPointLoad <> 0 Then AddLigneNDC(TABW3 + "F\-z\= =" + TAB02 + Chargement.GzzPointLoad.ToString + " kN") : compt += 1
        If Chargement.GzzMl <> 0 Or Chargement.GzzMr <> 0 Then AddLigneNDC(TABW3 + "M\-z,l\= =" + TAB02 + Chargement.GzzMl.ToString + " kN.m" + TAB03 + "M\-z,r\= =" + TAB04 + Chargement.GzzMr.ToString + " kN.m") : compt += 1
        If compt = 0 Then AddLigneNDC(TABW3 + DIC("INDCHAR"))
        AddTitre(3, "Q1")
        compt = 0
        'Suite chargement variable 1
        If Chargement.Q1AxialEffort <> 0 Then AddLigneNDC(TABW3 + "N =" + TAB02 + Chargement.Q1AxialEffort.ToString + " kN") : compt += 1
        If Chargement.Q1yyDisLoad <> 0 Then AddLigneNDC(TABW3 + "p\-y\= =" + TAB02 + Chargement.Q1yyDisLoad.ToString + " kN/m") : compt += 1
        If Chargement.Q1yyPointLoad <> 0 Then AddLigneNDC(TABW3 + "F\-y\= =" + TAB02 + Chargement.Q1yyPointLoad.ToString + " kN") : compt += 1
        If Chargement.Q1yyMl <> 0 Or Chargement.Q1yyMr <> 0 Then AddLigneNDC(TABW3 + "M\-y,l\= =" + TAB02 + Chargement.Q1yyMl.ToString + " kN.m" + TAB03 + "M\-y,r\= =" + TAB04 + Chargement.Q1yyMr.ToString + " kN.m") : compt += 1
        If Chargement.Q1zzDisLoad <> 0 Then AddLigneNDC(TABW3 + "p\-z\= =" + TAB02 + Chargement.Q1zzDisLoad.ToString + " kN/m") : compt += 1
        If Chargement.Q1zzPointLoad <> 0 Then AddLigneNDC(TABW3 + "F\-z\= =" + TAB02 + Chargement.Q1zzPointLoad.ToString + " kN") : compt += 1
        If Chargement.Q1zzMl <> 0 Or Chargement.Q1zzMr <> 0 Then AddLigneNDC(TABW3 + "M\-z,l\= =" + TAB02 + Chargement.Q1zzMl.ToString + " kN.m" + TAB03 + "M\-z,r\= =" + TAB04 + Chargement.Q1zzMr.ToString + " kN.m") : compt += 1
        If compt = 0 Then AddLigneNDC(TABW3 + DIC("INDCHAR"))

        AddTitre(3, "Q2")
        compt = 0
        'Suite chargement variable 2
        If Chargement.Q2AxialEffort <> 0 Then AddLigneNDC(TABW3 + "N =" + TAB02 + Chargement.Q2AxialEffort.ToString + " kN") : compt += 1
        If Chargement.Q2yyDisLoad <> 0 Then AddLigneNDC(TABW3 + "p\-y\= =" + TAB02 + Chargement.Q2yyDisLoad.ToString + " kN/m") : compt += 1
        If Chargement.Q2yyPointLoad <> 0 Then AddLigneNDC(TABW3 + "F\-y\= =" + TAB02 + Chargement.Q2yyPointLoad.ToString + " kN") : compt += 1
        If Chargement.Q2yyMl <> 0 Or Chargement.Q2yyMr <> 0 Then AddLigneNDC(TABW3 + "M\-y,l\= =" + TAB02 + Chargement.Q2yyMl.ToString + " kN.m" + TAB03 + "M\-y,r\= =" + TAB04 + Chargement.Q2yyMr.ToString + " kN.m") : compt += 1
        If Chargement.Q2zzDisLoad <> 0 Then AddLigneNDC(TABW3 + "p\-z\= =" + TAB02 + Chargement.Q2zzDisLoad.ToString + " kN/m") : compt += 1
        If Chargement.Q2zzPointLoad <> 0 Then AddLigneNDC(TABW3 + "F\-z\= =" + TAB02 + Chargement.Q2zzPointLoad.ToString + " kN") : compt += 1
        If Chargement.Q2zzMl <> 0 Or Chargement.Q2zzMr <> 0 Then AddLigneNDC(TABW3 + "M\-z,l\= =" + TAB02 + Chargement.Q2zzMl.ToString + " kN.m" + TAB03 + "M\-z,r\= =" + TAB04 + Chargement.Q2zzMr.ToString + " kN.m") : compt += 1
        If compt = 0 Then AddLigneNDC(TABW3 + DIC("INDCHAR"))
        SauteLigne()
        SauteLigne()
        AddTitre(2, DIC("EFDEF"))
        SauteLigne()
        ' Writes the governing combination as a formula. Cases 0 and 1 use GammaGsup, and 2 and 3
        ' use GammaGinf. In cases 0 and 2, Q1 gets GammaQ and Q2 gets GammaQ*Psi02; in cases 1 and
        ' 3, Q2 gets GammaQ and Q1 gets GammaQ*Psi01. Unloaded variable cases are left out.
        ' Example for case 0 with both loaded, GammaGsup 1.35, GammaQ 1.5 and Psi02 0.7: "1.35G +
        ' 1.5Q1 + 1.05Q2", with number 1. Any other comb_def value writes no line.
        Select Case Res.comb_def
            Case 0
                If Chargement.Q2_unloaded Then
                    If Chargement.Q1_unloaded Then
                        AddLigneNDC(DIC("EFDEFINF") + " " + (Res.comb_def + 1).ToString + " ; " + Poutre.GammaGsup.ToString + "G")
                    Else
                        AddLigneNDC(DIC("EFDEFINF") + " " + (Res.comb_def + 1).ToString + " ; " + Poutre.GammaGsup.ToString + "G + " + Poutre.GammaQ.ToString + "Q\-1\=")
                    End If
                Else
                    If Chargement.Q1_unloaded Then
                        ' With Q1 unloaded in case 0, Q2 keeps its reduced factor GammaQ*Psi02
                        ' rather than becoming the leading action.
                        AddLigneNDC(DIC("EFDEFINF") + " " + (Res.comb_def + 1).ToString + " ; " + Poutre.GammaGsup.ToString + "G + " + (Poutre.GammaQ * Poutre.Psi02).ToString + "Q\-2\=")
                    Else
                        AddLigneNDC(DIC("EFDEFINF") + " " + (Res.comb_def + 1).ToString + " ; " + Poutre.GammaGsup.ToString + "G + " + Poutre.GammaQ.ToString + "Q\-1\= + " + (Poutre.GammaQ * Poutre.Psi02).ToString + "Q\-2\=")
                    End If
                End If
            Case 1
                If Chargement.Q2_unloaded Then
                    If Chargement.Q1_unloaded Then
                        AddLigneNDC(DIC("EFDEFINF") + " " + (Res.comb_def + 1).ToString + " ; " + Poutre.GammaGsup.ToString + "G")
                    Else
                        AddLigneNDC(DIC("EFDEFINF") + " " + (Res.comb_def + 1).ToString + " ; " + Poutre.GammaGsup.ToString + "G + " + (Poutre.GammaQ * Poutre.Psi01).ToString + "Q\-1\=")
                    End If
                Else
                    If Chargement.Q1_unloaded Then
                        AddLigneNDC(DIC("EFDEFINF") + " " + (Res.comb_def + 1).ToString + " ; " + Poutre.GammaGsup.ToString + "G + " + Poutre.GammaQ.ToString + "Q\-2\=")
                    Else
                        AddLigneNDC(DIC("EFDEFINF") + " " + (Res.comb_def + 1).ToString + " ; " + Poutre.GammaGsup.ToString + "G + " + (Poutre.GammaQ * Poutre.Psi01).ToString + "Q\-1\= + " + Poutre.GammaQ.ToString + "Q\-2\=")
                    End If
                End If
            Case 2
                If Chargement.Q2_unloaded Then
                    If Chargement.Q1_unloaded Then
                        AddLigneNDC(DIC("EFDEFINF") + " " + (Res.comb_def + 1).ToString + " ; " + Poutre.GammaGinf.ToString + "G")
                    Else
                        AddLigneNDC(DIC("EFDEFINF") + " " + (Res.comb_def + 1).ToString + " ; " + Poutre.GammaGinf.ToString + "G + " + Poutre.GammaQ.ToString + "Q\-1\=")
                    End If
                Else
                    If Chargement.Q1_unloaded Then
                        AddLigneNDC(DIC("EFDEFINF") + " " + (Res.comb_def + 1).ToString + " ; " + Poutre.GammaGinf.ToString + "G + " + (Poutre.GammaQ * Poutre.Psi02).ToString + "Q\-2\=")
                    Else
                        AddLigneNDC(DIC("EFDEFINF") + " " + (Res.comb_def + 1).ToString + " ; " + Poutre.GammaGinf.ToString + "G + " + Poutre.GammaQ.ToString + "Q\-1\= + " + (Poutre.GammaQ * Poutre.Psi02).ToString + "Q\-2\=")
                    End If
                End If
            Case 3
                If Chargement.Q2_unloaded Then
                    If Chargement.Q1_unloaded Then
                        AddLigneNDC(DIC("EFDEFINF") + " " + (Res.comb_def + 1).ToString + " ; " + Poutre.GammaGinf.ToString + "G")
                    Else
                        AddLigneNDC(DIC("EFDEFINF") + " " + (Res.comb_def + 1).ToString + " ; " + Poutre.GammaGinf.ToString + "G + " + (Poutre.GammaQ * Poutre.Psi01).ToString + "Q\-1\=")
                    End If
                Else
                    If Chargement.Q1_unloaded Then
                        AddLigneNDC(DIC("EFDEFINF") + " " + (Res.comb_def + 1).ToString + " ; " + Poutre.GammaGinf.ToString + "G + " + Poutre.GammaQ.ToString + "Q\-2\=")
                    Else
                        AddLigneNDC(DIC("EFDEFINF") + " " + (Res.comb_def + 1).ToString + " ; " + Poutre.GammaGinf.ToString + "G + " + (Poutre.GammaQ * Poutre.Psi01).ToString + "Q\-1\= + " + Poutre.GammaQ.ToString + "Q\-2\=")
                    End If
                End If
        End Select
        SauteLigne()

        EditionTableauEfforts()

    End Sub
    ''' <summary>
    ''' Prints the results at the governing station and combination. Every per-point result array is
    ''' read at (Res.pos_def, Res.comb_def), values are rounded to 2 decimals for display, and the
    ''' section ends with the three figure images.
    ''' </summary>
    Private Sub EditionResults()
        AddTitre(2, "Information")
        AddLigneNDC(TABW2 + DIC("COMBANDPOS"))

        AddLigneNDC(TABW2 + "- " + DIC("COMBINATION") + " : " + (Res.comb_def + 1).ToString)
        ' pos_def is a station index from 0 to 10 along the beam, so x = pos_def * L / 10. For
        ' example, pos_def 4 on a 6 m beam gives 2.4 m.
        AddLigneNDC(TABW2 + "- x = " + (Res.pos_def * Poutre.Longueur / 10).ToString + " m")
        SauteLigne()
        AddLigneNDC(TABW2 + DIC("AP") + " : R\-pl\= =" + TAB01 + Math.Round(Res.alpha_pla(Res.pos_def, Res.comb_def), 2).ToString)
        AddLigneNDC(TABW2 + DIC("AE") + " : R\-el\= =" + TAB01 + Math.Round(Res.alpha_ela(Res.pos_def, Res.comb_def), 2).ToString)
        SauteLigne()

        AddTitre(2, "Local")
        AddLigneNDC(TABW2 + DIC("AC") + " : R\-cr,L\= =" + TAB01 + Math.Round(Res.alpha_cri(Res.pos_def, Res.comb_def), 2).ToString)
        AddLigneNDC(TABW2 + DIC("LOCRS") + " \Sl\s\-L\= =" + TAB01 + Math.Round(Res.RHS_lambdaL(Res.pos_def, Res.comb_def), 2).ToString)
        AddLigneNDC(TABW2 + DIC("LOCIF") + " \Sc\s\-L\= =" + TAB01 + Math.Round(Res.RHS_KhiL(Res.pos_def, Res.comb_def), 2).ToString)
        SauteLigne()
        ' The unrounded product decides the branch, and only the suffix differs. A product of
        ' 1.234 prints "1.23 > 1", and 0.8 prints "0.8 < 1".
        If Res.RHS_KhiL(Res.pos_def, Res.comb_def) * Res.alpha_ela(Res.pos_def, Res.comb_def) >= 1 Then
            AddLigneNDC(TABW2 + "\Sc\s\-L\= R\-el\= = " + Math.Round(Res.RHS_KhiL(Res.pos_def, Res.comb_def) * Res.alpha_ela(Res.pos_def, Res.comb_def), 2).ToString + " > 1")
        Else
            AddLigneNDC(TABW2 + "\Sc\s\-L\= R\-el\= = " + Math.Round(Res.RHS_KhiL(Res.pos_def, Res.comb_def) * Res.alpha_ela(Res.pos_def, Res.comb_def), 2).ToString + " < 1")
        End If

        SauteLigne()
        AddTitre(2, "Global")
        ' Rectangular and square sections show the y-axis critical ratio and slenderness, plus the
        ' z-axis pair only when the z axis carries load. Elliptic and circular sections show a
        ' single pair taken from R_crGz and EHS_LambdaG. Any other shape value prints no global
        ' ratio lines.
        If Profile_choisi.HS = "Rectangular" Or Profile_choisi.HS = "Square" Then
            AddLigneNDC(TABW2 + DIC("AC") + " : R\-cr,G,y\= =" + TAB01 + Math.Round(Res.R_crGy(Res.pos_def, Res.comb_def), 2).ToString)
            AddLigneNDC(TABW2 + DIC("GLORS") + " \Sl\s\-G,y\= =" + TAB01 + Math.Round(Res.RHS_lambdaGy, 2).ToString)
            If Not Chargement.axe_z_unloaded Then
                AddLigneNDC(TABW2 + DIC("AC") + " : R\-cr,G,z\= =" + TAB01 + Math.Round(Res.R_crGz(Res.pos_def, Res.comb_def), 2).ToString)
                AddLigneNDC(TABW2 + DIC("GLORS") + " \Sl\s\-G,z\= =" + TAB01 + Math.Round(Res.RHS_lambdaGz, 2).ToString)
            End If
        ElseIf Profile_choisi.HS = "Elliptic" Or Profile_choisi.HS = "Circular" Then
            AddLigneNDC(TABW2 + DIC("AC") + " : R\-cr,G\= =" + TAB01 + Math.Round(Res.R_crGz(Res.pos_def, Res.comb_def), 2).ToString)
            AddLigneNDC(TABW2 + DIC("GLORS") + " \Sl\s\-G\= =" + TAB01 + Math.Round(Res.EHS_LambdaG, 2).ToString)
        End If

        AddLigneNDC(TABW2 + DIC("GLOIF") + " \Sc\s\-G\= =" + TAB01 + Math.Round(Res.RHS_KhiG, 2).ToString)
        SauteLigne()
        ' RHS_KhiLRel_min is indexed by combination only, so this check combines the global factor
        ' with a per-combination minimum rather than with the value at pos_def.
        If Res.RHS_KhiG * Res.RHS_KhiLRel_min(Res.comb_def) >= 1 Then
            AddLigneNDC(TABW2 + "\Sc\s\-G\= (\Sc\s\-L\= R\-el\=)\-min\= = " + Math.Round(Res.RHS_KhiG * Res.RHS_KhiLRel_min(Res.comb_def), 2).ToString + " > 1")
        Else
            AddLigneNDC(TABW2 + "\Sc\s\-G\= (\Sc\s\-L\= R\-el\=)\-min\= = " + Math.Round(Res.RHS_KhiG * Res.RHS_KhiLRel_min(Res.comb_def), 2).ToString + " < 1")
        End If

        SautePage()
        AddTitre(2, "Figures")
        SauteLigne()
        ' Each AddImageNdC call reserves its stated height on the page; the second and third
        ' images start on a new page together.
        AddImageNdC("DEFMOD", 60, 20, True, DIC("DEFMOD"), "")

        SautePage()
        SauteLigne()
        AddImageNdC("DEFPLA", 80, 25, True, DIC("DEFMODPL"), "")
        SauteLigne()
        AddImageNdC("DEFELA", 80, 25, True, DIC("DEFMODEL"), "")

    End Sub
    ''' <summary>
    ''' Three label/value column pairs (load, combination and resistance factors). A right border on
    ''' each value column separates the pairs, and the header row is underlined with a bottom
    ''' border.
    ''' </summary>
    Private Sub EditionTableauParam()

        ' Widths sum to 84, so the table's left offset is 50 - 42 = 8, written as "08".
        Dim TzLargeurs() As Integer = {10, 18, 10, 18, 10, 18}
        Dim nlargeurtotale As Integer
        For i As Integer = 0 To TzLargeurs.GetUpperBound(0)
            nlargeurtotale += TzLargeurs(i)
        Next
        ' The legend is written first, and a page break is taken if fewer than 4 line units remain
        ' for the start of the table.
        AddLegendeTableau(50, DIC("PARFAC")) : If nbLignes + 4 > MAXLIGNEPPAG Then SautePage()
        AddLigneNDC("\TABLEAU " + Format(50 - CInt(nlargeurtotale / 2), "00"))

        InitialiseLigne(6, HLIGNEENTETE)
        AddCellule(TzLargeurs(0), Bordures.Bas, PositionTexteInCell.Gauche, DIC("LOADSFAC"))
        AddCellule(TzLargeurs(1), Bordures.Droite + Bordures.Bas, PositionTexteInCell.Gauche, "")
        AddCellule(TzLargeurs(2), Bordures.Bas, PositionTexteInCell.Gauche, DIC("COMBFACTORS"))
        AddCellule(TzLargeurs(3), Bordures.Droite + Bordures.Bas, PositionTexteInCell.Gauche, "")
        AddCellule(TzLargeurs(4), Bordures.Bas, PositionTexteInCell.Gauche, DIC("RESFACTORS"))
        AddCellule(TzLargeurs(5), Bordures.Bas, PositionTexteInCell.Gauche, "")

        InitialiseLigne(6, HLIGNE)
        AddCellule(TzLargeurs(0), Bordures.Aucun, PositionTexteInCell.Gauche, "\Sg\s\-G,sup\= =")
        ' The numeric factor is passed to the String parameter and converted implicitly, so its
        ' text follows the current culture.
        AddCellule(TzLargeurs(1), Bordures.Droite, PositionTexteInCell.Gauche, Poutre.GammaGsup)
        AddCellule(TzLargeurs(2), Bordures.Aucun, PositionTexteInCell.Gauche, "\Sy\s\-0,1\= =")
        AddCellule(TzLargeurs(3), Bordures.Droite, PositionTexteInCell.Gauche, Poutre.Psi01)
        AddCellule(TzLargeurs(4), Bordures.Aucun, PositionTexteInCell.Gauche, "\Sg\s\-M0\= =")
        AddCellule(TzLargeurs(5), Bordures.Aucun, PositionTexteInCell.Gauche, Poutre.GammaM0)

        InitialiseLigne(6, HLIGNE)
        AddCellule(TzLargeurs(0), Bordures.Aucun, PositionTexteInCell.Gauche, "\Sg\s\-G,inf\= =")
        AddCellule(TzLargeurs(1), Bordures.Droite, PositionTexteInCell.Gauche, Poutre.GammaGinf)
        AddCellule(TzLargeurs(2), Bordures.Aucun, PositionTexteInCell.Gauche, "\Sy\s\-0,2\= =")
        AddCellule(TzLargeurs(3), Bordures.Droite, PositionTexteInCell.Gauche, Poutre.Psi02)
        AddCellule(TzLargeurs(4), Bordures.Aucun, PositionTexteInCell.Gauche, "\Sg\s\-M1\= =")
        AddCellule(TzLargeurs(5), Bordures.Aucun, PositionTexteInCell.Gauche, Poutre.GammaM1)

        InitialiseLigne(6, HLIGNE)
        AddCellule(TzLargeurs(0), Bordures.Aucun, PositionTexteInCell.Gauche, "\Sg\s\-Q\= =")
        AddCellule(TzLargeurs(1), Bordures.Droite, PositionTexteInCell.Gauche, Poutre.GammaQ)
        AddCellule(TzLargeurs(2), Bordures.Aucun, PositionTexteInCell.Gauche, "")
        AddCellule(TzLargeurs(3), Bordures.Droite, PositionTexteInCell.Gauche, "")
        AddCellule(TzLargeurs(4), Bordures.Aucun, PositionTexteInCell.Gauche, "")
        AddCellule(TzLargeurs(5), Bordures.Aucun, PositionTexteInCell.Gauche, "")

        FinTableau()

    End Sub
    ''' <summary>
    ''' Force diagram table: one label column plus 11 columns for stations j = 0 to 10 along the
    ''' beam, all for combination Res.comb_def. The N row is always written, while the My and Mz
    ''' rows appear only when that axis carries load.
    ''' </summary>
    Private Sub EditionTableauEfforts()

        ' Widths 11 + 11 * 7 = 88 give a left offset of 50 - 44 = 6, written as "06".
        Dim TzLargeurs() As Integer = {11, 7, 7, 7, 7, 7, 7, 7, 7, 7, 7, 7}
        Dim nlargeurtotale As Integer
        For i As Integer = 0 To TzLargeurs.GetUpperBound(0)
            nlargeurtotale += TzLargeurs(i)
        Next
        AddLegendeTableau(50, DIC("EFPOU")) : If nbLignes + 4 > MAXLIGNEPPAG Then SautePage()
        AddLigneNDC("\TABLEAU " + Format(50 - CInt(nlargeurtotale / 2), "00"))

        InitialiseLigne(12, HLIGNEENTETE)
        AddCellule(TzLargeurs(0), Bordures.Tous, PositionTexteInCell.Centre, "x (m)")
        For j As Integer = 0 To 10
            ' Station abscissae at tenths of the length. For L = 5 m the header reads 0, 0.5, 1
            ' and so on up to 5.
            AddCellule(TzLargeurs(j + 1), Bordures.Tous, PositionTexteInCell.Centre, (j * Poutre.Longueur / 10).ToString)

        Next

        InitialiseLigne(12, HLIGNE)
        AddCellule(TzLargeurs(0), Bordures.Tous, PositionTexteInCell.Centre, "N (kN)")
        For j As Integer = 0 To 10
            ' The first index is the station matching the header column, and values are rounded to
            ' 1 decimal.
            AddCellule(TzLargeurs(j + 1), Bordures.Tous, PositionTexteInCell.Centre, Math.Round(Res.efforts(j, Res.comb_def, Position.AXIAL), 1).ToString)
        Next

        If Not Chargement.axe_y_unloaded Then
            InitialiseLigne(12, HLIGNE)
            AddCellule(TzLargeurs(0), Bordures.Tous, PositionTexteInCell.Centre, "M\-y\= (kN.m)")
            For j As Integer = 0 To 10
                AddCellule(TzLargeurs(j + 1), Bordures.Tous, PositionTexteInCell.Centre, Math.Round(Res.efforts(j, Res.comb_def, Position.MOMENT_Y), 1).ToString)
            Next
        End If

        If Not Chargement.axe_z_unloaded Then
            InitialiseLigne(12, HLIGNE)
            AddCellule(TzLargeurs(0), Bordures.Tous, PositionTexteInCell.Centre, "M\-z\= (kN.m)")
            For j As Integer = 0 To 10
                AddCellule(TzLargeurs(j + 1), Bordures.Tous, PositionTexteInCell.Centre, Math.Round(Res.efforts(j, Res.comb_def, Position.MOMENT_Z), 1).ToString)
            Next
        End If

        FinTableau()

    End Sub
    ''' <summary>
    ''' Writes a 101-row sample table that is split across pages. Each time the budget is passed,
    ''' the table is closed, a new page is started and a "continued" legend with the same table
    ''' number is written. The table is then reopened with the header row repeated in background
    ''' cells.
    ''' </summary>
    Private Sub EditionTableau()

        AddTitre(2, "TABLEAU TEST")

        ' Widths sum to 70, giving a left offset of 50 - 35 = 15.
        Dim TzLargeurs() As Integer = {10, 15, 25, 20}
        Dim nlargeurtotale As Integer
        For i As Integer = 0 To TzLargeurs.GetUpperBound(0)
            nlargeurtotale += TzLargeurs(i)
        Next
        AddLegendeTableau(50, "Tableau.") : If nbLignes + 4 > MAXLIGNEPPAG Then SautePage()
        AddLigneNDC("\TABLEAU " + Format(50 - CInt(nlargeurtotale / 2), "00"))
        InitialiseLigne(4, HLIGNEENTETE)
        AddCelluleFond(TzLargeurs(0), Bordures.Tous, PositionTexteInCell.Centre, "C1")
        AddCelluleFond(TzLargeurs(1), Bordures.Tous, PositionTexteInCell.Centre, "C2")
        AddCelluleFond(TzLargeurs(2), Bordures.Tous, PositionTexteInCell.Centre, "C3")
        AddCelluleFond(TzLargeurs(3), Bordures.Tous, PositionTexteInCell.Centre, "C4")

        For i As Integer = 0 To 100
            InitialiseLigne(4, HLIGNE)
            AddCellule(TzLargeurs(0), Bordures.Tous, PositionTexteInCell.Centre, (i + 1).ToString)
            AddCellule(TzLargeurs(1), Bordures.Tous, PositionTexteInCell.Centre, (2).ToString)
            AddCellule(TzLargeurs(2), Bordures.Tous, PositionTexteInCell.Centre, (3).ToString)
            AddCellule(TzLargeurs(3), Bordures.Tous, PositionTexteInCell.Centre, (4).ToString)

            ' The i < 100 test avoids opening an empty continuation after the last row, e.g. when
            ' row 101 is the one that passes 52 units.
            If nbLignes > MAXLIGNEPPAG AndAlso i < 100 Then

                FinTableau()
                SautePage()
                AddLegendeTableau(50, "Tableau.", True)

                If nbLignes + 4 > MAXLIGNEPPAG Then SautePage()
                AddLigneNDC("\TABLEAU " + Format(50 - CInt(nlargeurtotale / 2), "00"))
                InitialiseLigne(4, HLIGNEENTETE)
                AddCelluleFond(TzLargeurs(0), Bordures.Tous, PositionTexteInCell.Centre, "C1")
                AddCelluleFond(TzLargeurs(1), Bordures.Tous, PositionTexteInCell.Centre, "C2")
                AddCelluleFond(TzLargeurs(2), Bordures.Tous, PositionTexteInCell.Centre, "C3")
                AddCelluleFond(TzLargeurs(3), Bordures.Tous, PositionTexteInCell.Centre, "C4")

            End If
        Next
        FinTableau()
    End Sub
    ''' <summary>
    ''' Writes a table caption at horizontal position Pos and charges 1.5 line units. A normal call
    ''' increments nbTableaux; with lSuite, the same number is reused and the SUITE label added, so
    ''' a split table keeps one number.
    ''' </summary>
    Public Sub AddLegendeTableau(Pos As Integer, Legende As String, Optional lSuite As Boolean = False)
        If Not lSuite Then
            nbTableaux += 1
            MyNote.AddLigneInRapport("\L" & Pos & " " + DIC("TABLE") & " " & nbTableaux & " : " & Legende)
        Else
            MyNote.AddLigneInRapport("\L" & Pos & " " + DIC("TABLE") & " " & nbTableaux & " (" + DIC("SUITE") + ") : " & Legende)
        End If
        nbLignes += 1.5
    End Sub
    ''' <summary>
    ''' Emits an image directive such as "\IMG DEFMOD 0 60 20 CADRE " for MotCle "DEFMOD", width 60,
    ''' height 20 and a frame, then a figure caption. A page break comes first if the image's
    ''' MynbLignes height would overflow the page; the caption line itself adds nothing to nbLignes.
    ''' </summary>
    Public Sub AddImageNdC(MotCle As String, pLargeur As Double, MynbLignes As Double, lCadre As Boolean, Legende As String, Optional Argument As String = "")
        If nbLignes + MynbLignes > MAXLIGNEPPAG Then SautePage()
        Dim Dimensions = " 0 " + pLargeur.ToString + " " + MynbLignes.ToString + " "
        Dim Cadre As String
        If lCadre Then Cadre = "CADRE" Else Cadre = "NOCADRE"
        Cadre += " "
        MyNote.AddLigneInRapport("\IMG " & MotCle & Dimensions & Cadre & Argument)
        nbLignes += MynbLignes
        nbFigures += 1
        MyNote.AddLigneInRapport("\L50 " + DIC("FIGURE") & " " & nbFigures & " : " & Legende)
    End Sub

    ''' <summary>
    ''' Writes a "\TEX" line with a two-character TAB code (default "00") in front of the text. It
    ''' takes no page accounting, so it never triggers a page break.
    ''' </summary>
    Public Sub AddTraitJuridique(TexteJuridique As String, Optional TAB As String = "00")
        MyNote.AddLigneInRapport("\TEX" & TAB & TexteJuridique)
    End Sub

    ''' <summary>
    ''' Document-level title with no overflow check. It charges 2.5 * (2 - Niveau) units: 5 for
    ''' level 0, 2.5 for level 1 and 0 for level 2. While the note is still on its first page, the
    ''' note is flagged as having a cover page.
    ''' </summary>
    Public Sub AddTitreDoc(Niveau As Integer, Titre As String)
        MyNote.SauteLigne()
        MyNote.AddLigneInRapport("\TI" & Niveau & Titre)
        nbLignes += 2.5 * (2 - Niveau)
        If MyNote.NombrePages = 1 Then MyNote.lPageGarde = True
    End Sub

    ''' <summary>
    ''' Every page break must go through here rather than MyNote.SautePage, or nbLignes would keep
    ''' the previous page's count and later breaks would come too early.
    ''' </summary>
    Public Sub SautePage()
        MyNote.SautePage()
        nbLignes = 0
    End Sub
    ''' <summary>
    ''' Counted blank line; the blank lines that AddTitre and AddTitreDoc emit directly through
    ''' MyNote are not added here.
    ''' </summary>
    Public Sub SauteLigne()
        MyNote.SauteLigne()
        nbLignes += 1
    End Sub
    Public Sub AddTitre(Niveau As Integer, Titre As String)
        MyNote.SauteLigne()
        ' Level 1 counts 2.6 lines, level 2 counts 2.1 and level 3 about 1.93, on the new page when
        ' it does not fit. Niveau must be at least 1, because IndTitre is indexed by Niveau - 1.
        If nbLignes + 1.6 + CSng(1 / Niveau) > MAXLIGNEPPAG Then SautePage()
        nbLignes += 1.6 + CSng(1 / Niveau)
        Dim TxtNumerotation As String = String.Empty
        ' Bumps the counter for this level and zeroes the deeper ones. For Niveau 1, index 0
        ' increments and indices 1 and 2 reset; for Niveau 2, index 1 increments and index 2
        ' resets; for Niveau 3, the loop runs zero times.
        MyNote.IndTitre(Niveau - 1) += 1
        For i As Integer = Niveau To 2
            MyNote.IndTitre(i) = 0
        Next
        TxtNumerotation = MyNote.GetNumerotationTitre(Niveau) + " - "
        MyNote.AddLigneInRapport("\W0" & Niveau & TxtNumerotation & Titre)
    End Sub
    Public Sub AddLigneNDC(Ligne As String)
        ' A line that would be the 53rd starts a new page, where it is the first one counted.
        If nbLignes + 1 > MAXLIGNEPPAG Then SautePage()
        nbLignes += 1
        MyNote.AddLigneInRapport(Ligne)
    End Sub

    ''' <summary>
    ''' Border flags are combined by adding distinct powers of two. For example, Droite + Bas = 12,
    ''' and Tous = 15 sets all four sides.
    ''' </summary>
    Public Class Bordures
        Public Const Aucun As Integer = 0
        Public Const Gauche As Integer = 1 ' 00 001
        Public Const Haut As Integer = 2 ' 00 010
        Public Const Droite As Integer = 4 ' 00 100
        Public Const Bas As Integer = 8 ' 01 000  
        Public Const Tous As Integer = 15 '01 111
    End Class
    Public Enum PositionTexteInCell As Integer
        Centre
        Gauche
        Droite
    End Enum

    ''' <summary>
    ''' Opens a table row of NombreCellules cells; exactly that many AddCellule or AddCelluleFond
    ''' calls should follow. The row is charged max(h - 0.2, 1.2) units: 1.6 for HLIGNEENTETE and
    ''' about 1.2 for HLIGNE.
    ''' </summary>
    Public Sub InitialiseLigne(NombreCellules As Integer, hLigne As Single)

        MyNote.AddLigneInRapport("LTAB " & NombreCellules.ToString & " " & hLigne.ToString)
        nbLignes += Math.Max(hLigne - 1 / 5, 1.2)

    End Sub

    ''' <summary>
    ''' Writes one cell as "CELL width border position :text", with the text after the colon taken
    ''' verbatim. Cells add nothing to nbLignes, because the row height was already charged by
    ''' InitialiseLigne.
    ''' </summary>
    Public Sub AddCellule(Largeur As Single, Bordure As Integer, Position As PositionTexteInCell, Chaine As String)

        MyNote.AddLigneInRapport("CELL " & Largeur.ToString & " " & Bordure.ToString & " " & Position & " :" & Chaine)

    End Sub
    ''' <summary>
    ''' Same layout as AddCellule but with the "CELF" prefix; the sample table uses it for its
    ''' header cells.
    ''' </summary>
    Public Sub AddCelluleFond(Largeur As Single, Bordure As Integer, Position As PositionTexteInCell, Chaine As String)

        MyNote.AddLigneInRapport("CELF " & Largeur.ToString & " " & Bordure.ToString & " " & Position & " :" & Chaine)

    End Sub

    ''' <summary>
    ''' Closes the table opened by the preceding "\TABLEAU" line; the rows written since that line
    ''' belong to the table.
    ''' </summary>
    Public Sub FinTableau()

        MyNote.AddLigneInRapport("\ETA")

    End Sub

End Module
