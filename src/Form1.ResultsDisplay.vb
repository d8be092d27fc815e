' Fills the results panel for the load combination and position picked in CB_Combination and
' CB_Position. It reads forces and factors already stored in Res and section data from
' Profile_choisi, and writes some derived values back into Res and into Chargement.axe_z_unloaded.
' For rectangular and square sections it computes critical ratios, reduced global slendernesses
' and a global reduction factor from end-moment ratios and the checked load boxes. Elliptic and
' circular sections instead get a k factor per axis from end and middle moments, a stress ratio
' EHS_psi and a global factor. Both paths then write the local and global checks in green or red,
' and hide the local group when no force acts at the position. The whole update sits in one Try
' whose Catch exits silently, so a failure leaves the panel partly refreshed.
Imports System.Math
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '##############################################
    '#Creation_la_feuille_de_calcul_et_affichage #
    ' S'intéresse à l'affichage du texte dans la feuille et suit les formules de l'EC3 pour faire le calcul. 
    '##############################################

    Private Sub Affichage_resultats()


        'Appel du dictionnaire de mots
        Dim dico As Dictionary(Of String, String) = Dictionnaire(Langue)

        'Vide les CRTB
        RTB_acGz.Text = String.Empty
        ' RTB_acGz and RTB_glo_rsz are emptied only here; the z-axis branch below appends to them
        ' with SelectedText without clearing, so without these lines every call would add another
        ' label after the previous one.
        RTB_glo_rsz.Text = String.Empty

        ' The z-axis boxes become visible again only in the rectangular path when a zz load box is
        ' checked, so a z result from an earlier call never stays on screen for a section or
        ' loading that has none.
        TB_acGz.Visible = False
        TB_glo_rsz.Visible = False

        ' Below, indices 0 and 10 are read as the two ends of the member and index 5 as the middle
        ' position; the moment scans run over all eleven positions.
        Dim combi As Integer = CB_Combination.SelectedIndex 'Index de la combinaison
        Dim pos As Integer = CB_Position.SelectedIndex      'Index de la position (0 pour eXtrémité / 1 ...10 entre les deux 11 en tout)

        'Définir les fonts
        Dim ffont As Font = New Font("Arial", 10, System.Drawing.FontStyle.Regular)
        ' Text written in the Symbol font comes out as Greek letters, so "l" shows as lambda and
        ' "c" as chi in the labels.
        Dim symfo As Font = New Font("Symbol", 12, System.Drawing.FontStyle.Regular)
        ' pstfont combined with a negative SelectionCharOffset is how every subscript in the
        ' labels is drawn.
        Dim pstfont As Font = New Font("Arial", 7, System.Drawing.FontStyle.Regular)

        ' Any exception from here on jumps to the Catch, which exits with no message and leaves
        ' the boxes not yet reached showing the previous call's values.
        Try
            'Clasification en transversale
            TB_ac.Text = Math.Round(Res.alpha_cri(pos, combi), 2)                                   'Coeff.critique
            ' A stored -1 is treated as a marker and shown as positive infinity instead of being
            ' rounded.
            If Res.alpha_pla(pos, combi) = -1 Then                                                  'Si Infinty
                TB_ap.Text = Double.PositiveInfinity
            Else
                TB_ap.Text = Math.Round(Res.alpha_pla(pos, combi), 2)                               'Coeff plastique
            End If
            'Effoxts sur la barre 
            Dim N As Double = Res.efforts(pos, combi, Position.AXIAL)
            Dim My As Double = Res.efforts(pos, combi, Position.MOMENT_Y)
            Dim Mz As Double = Res.efforts(pos, combi, Position.MOMENT_Z)
            'Bras de leviers du chandelle
            Dim BLpy As Double = (Profile_choisi.Section.Largeur - Profile_choisi.Section.Epaisseur) / 2
            Dim BLpz As Double = (Profile_choisi.Section.Hauteur - Profile_choisi.Section.Epaisseur) / 2
            'Défini les valeurs intermédiaires qui varient en fonction du type de profil et de sa Norme d'acier
            '1) Pour REctangulaire et Square
            If Profile_choisi.HS = "Rectangular" Or Profile_choisi.HS = "Square" Then
                'Aire, Inertie, Module de flexion
                Dim Aire As Double = AireRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out)
                Dim Iy As Double = Inertie_yyRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out)
                Dim Iz As Double = Inertie_zzRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out)
                ' ksic later scales how far KhiLGy and KhiLGz may rise above 1, and eta scales the
                ' lambda_prime terms; both depend only on Norme and fy.
                Dim eta, ksic As Single
                'eta selon la norme
                If Profile_choisi.Norme = 10219 Then
                    ' Any Norme other than 10219 takes the Else pair, and fy exactly 420 still
                    ' takes the first value of each pair.
                    ksic = 0.5
                    If Profile_choisi.fy <= 420 Then
                        eta = 0.49
                    Else
                        eta = 0.34
                    End If
                Else
                    ksic = 0.6
                    If Profile_choisi.fy <= 420 Then
                        eta = 0.21
                    Else
                        eta = 0.13
                    End If
                End If
                'Calcul de My max
                Dim My_max_comb As Double = Math.Abs(Res.efforts(0, combi, Position.MOMENT_Y))
                ' Scans all eleven positions, so My_max_comb is the largest absolute y moment
                ' anywhere on the member for this combination, not the moment at pos.
                For i = 0 To 10
                    If Math.Abs(Res.efforts(i, combi, Position.MOMENT_Y)) > My_max_comb Then My_max_comb = Math.Abs(Res.efforts(i, combi, Position.MOMENT_Y))
                Next

                Dim Mel_zz As Double = Module_flexion_el_yyRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out)
                'Moment de reference pour le calcul de la flexion
                Dim Msdref As Double = My_max_comb / (Profile_choisi.fy * Mel_zz * 0.001)
                'facteur de redction pour la clasification
                Dim epsilon As Double = Msdref / (N / (Aire * Profile_choisi.fy * 0.1))
                'Force critique pour le calcul du coeff critique
                Dim Ncr As Double = Pi ^ 2 * Profile_choisi.E * Iy * 10 ^ -5 / Poutre.Longueur ^ 2
                'Coeff critique
                Res.R_crGy(pos, combi) = Ncr / N
                'Maj label et textbox
                RTB_acGy.Text = String.Empty
                ' Each SelectionFont or SelectionCharOffset applies only to text appended after
                ' it, so the order of these lines is what places "cr,G,y" as a small lowered
                ' subscript after " R".
                RTB_acGy.SelectedText = dico("AC")
                RTB_acGy.SelectedText = " R"
                RTB_acGy.SelectionFont = pstfont
                RTB_acGy.SelectionCharOffset = -3
                RTB_acGy.SelectedText = "cr,G,y"
                TB_acGy.Text = Math.Round(Res.R_crGy(pos, combi), 2)
                'Calcul de l'elancement réduit
                Res.RHS_lambdaGy = (Res.RHS_KhiLRel_min(combi) / Res.R_crGy(pos, combi)) ^ 0.5
                'Maj label et textbox
                RTB_glo_rsy.Text = String.Empty
                RTB_glo_rsy.SelectedText = dico("GLORS")
                RTB_glo_rsy.SelectionFont = symfo
                RTB_glo_rsy.SelectedText = " l"
                RTB_glo_rsy.SelectionFont = pstfont
                RTB_glo_rsy.SelectionCharOffset = -3
                RTB_glo_rsy.SelectedText = "G,y"
                TB_glo_rsy.Text = Math.Round(Res.RHS_lambdaGy, 2)
                'Calcul du Facteur de distribution : on considere que le moment d'un cote est plus important que l'autre
                Dim Cmy_0 As Single = 1
                If (CB_GyyEndMoments.Checked = True Or CB_Q1yyEndMoments.Checked = True Or CB_Q2yyEndMoments.Checked = True) Then
                    If (Not (CB_GyyDisLoad.Checked = True Or CB_Q1yyDisLoad.Checked = True Or CB_Q2yyDisLoad.Checked = True Or CB_GyyPointLoad.Checked = True Or CB_Q1yyPointLoad.Checked = True Or CB_Q2yyPointLoad.Checked = True)) Then
                        ' Ratio of the smaller to the larger end moment, negative when the ends
                        ' bend in opposite senses, e.g. ends 40 and -20 give -0.5 and Cmy_0 = 0.4.
                        ' If both ends are zero the ratio is 0/0 and Cmy_0 stays 1.
                        Dim phi_y As Double = Min(Abs(Res.efforts(0, combi, Position.MOMENT_Y)), Abs(Res.efforts(10, combi, Position.MOMENT_Y))) / Max(Abs(Res.efforts(0, combi, Position.MOMENT_Y)), Abs(Res.efforts(10, combi, Position.MOMENT_Y))) * Sign(Res.efforts(0, combi, Position.MOMENT_Y) * Res.efforts(10, combi, Position.MOMENT_Y))
                        ' phi_y lies between -1 and 1, so Cmy_0 ranges from 0.2 (equal ends,
                        ' opposite signs) to 1 (equal ends, same sign).
                        If Not Double.IsNaN(phi_y) Then Cmy_0 = 0.6 + 0.4 * phi_y
                    Else
                        Cmy_0 = 1
                    End If
                ElseIf (CB_GyyDisLoad.Checked = True Or CB_Q1yyDisLoad.Checked = True Or CB_Q2yyDisLoad.Checked = True) Then
                    Cmy_0 = 0.95
                ElseIf (CB_GyyPointLoad.Checked = True Or CB_Q1yyPointLoad.Checked = True Or CB_Q2yyPointLoad.Checked = True) Then
                    Cmy_0 = 0.9
                End If
                'Coeff local constant MAIS associé à CB (complique) donc est une fonction
                Dim KhiLGy As Double
                ' KhiLGy stays 1 while the local factor is at most 1; above that it rises by (KhiL
                ' - 1)·ksic·lambdaGy·Cmy_0 but never past KhiL, e.g. KhiL = 1.4, ksic = 0.5,
                ' lambda 0.5, Cmy_0 = 1 gives 1 + 0.4·0.25 = 1.1.
                If Res.RHS_KhiL(pos, combi) <= 1 Then
                    KhiLGy = 1
                Else
                    KhiLGy = Min(1 + (Res.RHS_KhiL(pos, combi) - 1) * ksic * Res.RHS_lambdaGy * Cmy_0, Res.RHS_KhiL(pos, combi))
                End If
                'Cas de la verif de la direction des moments phi
                If (Not (CB_GzzDisLoad.Checked = True Or CB_GzzPointLoad.Checked = True Or CB_GzzEndMoments.Checked = True Or CB_Q1zzDisLoad.Checked = True Or CB_Q1zzPointLoad.Checked = True Or CB_Q1zzEndMoments.Checked = True Or CB_Q2zzDisLoad.Checked = True Or CB_Q2zzPointLoad.Checked = True Or CB_Q2zzEndMoments.Checked = True)) Then
                    Chargement.axe_z_unloaded = True
                    ' With KhiLGy = 1.1 and epsilon = 1 this gives eta_y = 0.55.
                    Dim eta_y As Double = KhiLGy / (1 + epsilon)
                    ' lambda_prime grows with slenderness amplified by sqrt(1 + epsilon); with
                    ' lambda 0.5, epsilon 1 and eta 0.49 it is 0.49·(0.707 - 0.2) = 0.248.
                    Dim lambda_prime_Gy As Double = eta * (Res.RHS_lambdaGy * (1 + epsilon) ^ 0.5 - 0.2)
                    Dim a_y As Double = 0.5 * (eta_y * (1 + epsilon * Cmy_0 + lambda_prime_Gy) + Res.RHS_lambdaGy ^ 2)
                    ' Continuing the example, a_y = 0.5·(0.55·2.248 + 0.25) = 0.743, the root is
                    ' sqrt(0.552 - 0.138) = 0.644, and KhiGy = 1 / 1.387 = 0.72, capped at 1.
                    Res.RHS_KhiGy = Min(1 / (a_y + (a_y ^ 2 - eta_y * Res.RHS_lambdaGy ^ 2) ^ 0.5), 1)
                    Res.RHS_KhiG = Res.RHS_KhiGy
                    ' The value just computed is always replaced here: non-positive axial force at
                    ' pos gives 1, otherwise the same expression is applied again.
                    If Res.efforts(pos, combi, Position.AXIAL) <= 0 Then
                        Res.RHS_KhiGy = 1
                        Res.RHS_KhiG = Res.RHS_KhiGy
                    Else
                        Res.RHS_KhiGy = Min(1 / (a_y + (a_y ^ 2 - eta_y * Res.RHS_lambdaGy ^ 2) ^ 0.5), 1)
                        Res.RHS_KhiG = Res.RHS_KhiGy
                    End If
                Else
                    ' zz loads are present, so both axes are combined: epsilon from the y axis is
                    ' kept and epsilonz is added to every term below.
                    Chargement.axe_z_unloaded = False
                    'réassigne la valeur de Mz et Mel
                    Dim Mz_max_comb As Double = Math.Abs(Res.efforts(0, combi, Position.MOMENT_Z))
                    For i = 0 To 10
                        If Math.Abs(Res.efforts(i, combi, Position.MOMENT_Z)) > Mz_max_comb Then Mz_max_comb = Math.Abs(Res.efforts(i, combi, Position.MOMENT_Z))
                    Next
                    Dim Mel_yy As Double = Module_flexion_el_zzRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out)
                    ' Built like epsilon, but uses the modulus returned by Module_flexion_el_zzRHS
                    ' and the z peak moment, with the same axial ratio as divisor.
                    Dim epsilonz As Double = Mz_max_comb / (Profile_choisi.fy * Mel_yy * 0.001) / (N / (Aire * Profile_choisi.fy * 0.1))
                    'Force critique pour le calcul du coeff critique
                    Dim NcrZ As Double = Pi ^ 2 * Profile_choisi.E * Iz * 10 ^ -5 / Poutre.Longueur ^ 2
                    'Passé arrondis
                    Dim rcrGz As Double = Math.Round(NcrZ / N, 2)
                    Res.R_crGz(pos, combi) = rcrGz
                    'Maj label et textbox
                    RTB_acGz.SelectedText = dico("AC")
                    RTB_acGz.SelectedText = " R"
                    RTB_acGz.SelectionFont = pstfont
                    RTB_acGz.SelectionCharOffset = -3
                    RTB_acGz.SelectedText = "cr,G,z"
                    TB_acGz.Visible = True
                    TB_acGz.Text = rcrGz
                    'Calcul de l'elancement réduit
                    Res.RHS_lambdaGz = (Res.RHS_KhiLRel_min(combi) / rcrGz) ^ 0.5
                    'Maj label et textbox
                    RTB_glo_rsz.SelectedText = dico("GLORS")
                    RTB_glo_rsz.SelectionFont = symfo
                    RTB_glo_rsz.SelectedText = " l"
                    RTB_glo_rsz.SelectionFont = pstfont
                    RTB_glo_rsz.SelectionCharOffset = -3
                    RTB_glo_rsz.SelectedText = "G,z"
                    TB_glo_rsz.Visible = True
                    TB_glo_rsz.Text = Math.Round(Res.RHS_lambdaGz, 2)
                    'Calcul du Facteur de distribution : on considere que le moment d'un cote est plus important que l'autre
                    Dim Cmz_0 As Single = 1
                    If (CB_GzzEndMoments.Checked = True Or CB_Q1zzEndMoments.Checked = True Or CB_Q2zzEndMoments.Checked = True) Then
                        If (Not (CB_GzzDisLoad.Checked = True Or CB_Q1zzDisLoad.Checked = True Or CB_Q2zzDisLoad.Checked = True Or CB_GzzPointLoad.Checked = True Or CB_Q1zzPointLoad.Checked = True Or CB_Q2zzPointLoad.Checked = True)) Then
                            Dim phi_z As Double = Min(Abs(Res.efforts(0, combi, Position.MOMENT_Z)), Abs(Res.efforts(10, combi, Position.MOMENT_Z))) / Max(Abs(Res.efforts(0, combi, Position.MOMENT_Z)), Abs(Res.efforts(10, combi, Position.MOMENT_Z))) * Sign(Res.efforts(0, combi, Position.MOMENT_Z) * Res.efforts(10, combi, Position.MOMENT_Z))
                            ' With both z end moments zero, phi_z is NaN and Cmz_0 stays 1.
                            If Not Double.IsNaN(phi_z) Then Cmz_0 = 0.6 + 0.4 * phi_z
                        Else
                            Cmz_0 = 1
                        End If
                    ElseIf (CB_GzzDisLoad.Checked = True Or CB_Q1zzDisLoad.Checked = True Or CB_Q2zzDisLoad.Checked = True) Then
                        Cmz_0 = 0.95
                    ElseIf (CB_GzzPointLoad.Checked = True Or CB_Q1zzPointLoad.Checked = True Or CB_Q2zzPointLoad.Checked = True) Then
                        Cmz_0 = 0.9
                    End If
                    'Coeff local constant MAIS associé à CB (complique) donc est une fonction
                    Dim KhiLGz As Double

                    ' Same rule as KhiLGy, scaled by lambdaGz and Cmz_0.
                    If Res.RHS_KhiL(pos, combi) <= 1 Then
                        KhiLGz = 1
                    Else
                        KhiLGz = Min(1 + (Res.RHS_KhiL(pos, combi) - 1) * ksic * Res.RHS_lambdaGz * Cmz_0, Res.RHS_KhiL(pos, combi))
                    End If
                    'Calcul des eta pour les cas de devers et déversement
                    Dim eta_y As Double = KhiLGy / (1 + epsilon + epsilonz)
                    Dim lambda_prime_Gy As Double = eta * (Res.RHS_lambdaGy * (1 + epsilon + epsilonz) ^ 0.5 - 0.2)
                    Dim a_y As Double = 0.5 * (eta_y * (1 + epsilonz * Cmz_0 + epsilon * Cmy_0 + lambda_prime_Gy) + Res.RHS_lambdaGy ^ 2)
                    Res.RHS_KhiGy = Min(1 / (a_y + (a_y ^ 2 - eta_y * Res.RHS_lambdaGy ^ 2) ^ 0.5), 1)
                    Dim eta_z As Double = KhiLGz / (1 + epsilon + epsilonz)
                    Dim lambda_prime_Gz As Double = eta * (Res.RHS_lambdaGz * (1 + epsilon + epsilonz) ^ 0.5 - 0.2)
                    Dim a_z As Double = 0.5 * (eta_z * (1 + epsilonz * Cmz_0 + epsilon * Cmy_0 + lambda_prime_Gz) + Res.RHS_lambdaGz ^ 2)
                    ' Unlike the y factor, the root here subtracts eta_z·(1 +
                    ' epsilon·Cmy_0)·lambdaGz², so the y moment also enters under the square root
                    ' of the z factor.
                    Res.RHS_KhiGz = Min(1 / (a_z + (a_z ^ 2 - eta_z * (1 + epsilon * Cmy_0) * Res.RHS_lambdaGz ^ 2) ^ 0.5), 1)
                    ' The smaller axis factor governs; with non-positive axial force only RHS_KhiG
                    ' is set to 1, while RHS_KhiGy and RHS_KhiGz keep their computed values.
                    Res.RHS_KhiG = Min(Res.RHS_KhiGy, Res.RHS_KhiGz)
                    If Res.efforts(pos, combi, Position.AXIAL) <= 0 Then
                        Res.RHS_KhiG = 1
                    End If
                End If

            ElseIf Profile_choisi.HS = "Elliptic" Or Profile_choisi.HS = "Circular" Then
                'Aire, Inertie, Module de flexion
                Dim Aire As Double = AireEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur)
                Dim Iy As Double = Inertie_yyEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur)
                Dim Iz As Double = Inertie_zzEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur)
                ' G flags read the yy boxes and D flags the zz boxes: distributed only, point
                ' only, and end moments with no span load. When distributed and point are both
                ' checked, all three flags of that axis are False.
                Dim CBdisG As Boolean = (CB_GyyDisLoad.Checked = True Or CB_Q1yyDisLoad.Checked = True Or CB_Q2yyDisLoad.Checked = True) And (Not (CB_GyyPointLoad.Checked = True Or CB_Q1yyPointLoad.Checked = True Or CB_Q2yyPointLoad.Checked = True))
                Dim CBpointG As Boolean = (CB_GyyPointLoad.Checked = True Or CB_Q1yyPointLoad.Checked = True Or CB_Q2yyPointLoad.Checked = True) And (Not (CB_GyyDisLoad.Checked = True Or CB_Q1yyDisLoad.Checked = True Or CB_Q2yyDisLoad.Checked = True))
                Dim CBextG As Boolean = ((CB_GyyEndMoments.Checked = True Or CB_Q1yyEndMoments.Checked = True Or CB_Q2yyEndMoments.Checked = True) And (Not (CB_GyyDisLoad.Checked = True Or CB_Q1yyDisLoad.Checked = True Or CB_Q2yyDisLoad.Checked = True Or CB_GyyPointLoad.Checked = True Or CB_Q1yyPointLoad.Checked = True Or CB_Q2yyPointLoad.Checked = True)))
                Dim CBdisD As Boolean = (CB_GzzDisLoad.Checked = True Or CB_Q1zzDisLoad.Checked = True Or CB_Q2zzDisLoad.Checked = True) And (Not (CB_GzzPointLoad.Checked = True Or CB_Q1zzPointLoad.Checked = True Or CB_Q2zzPointLoad.Checked = True))
                Dim CBpointD As Boolean = (CB_GzzPointLoad.Checked = True Or CB_Q1zzPointLoad.Checked = True Or CB_Q2zzPointLoad.Checked = True) And (Not (CB_GzzDisLoad.Checked = True Or CB_Q1zzDisLoad.Checked = True Or CB_Q2zzDisLoad.Checked = True))
                Dim CBextD As Boolean = ((CB_GzzEndMoments.Checked = True Or CB_Q1zzEndMoments.Checked = True Or CB_Q2zzEndMoments.Checked = True) And (Not (CB_GzzDisLoad.Checked = True Or CB_Q1zzDisLoad.Checked = True Or CB_Q2zzDisLoad.Checked = True Or CB_GzzPointLoad.Checked = True Or CB_Q1zzPointLoad.Checked = True Or CB_Q2zzPointLoad.Checked = True)))
                'Calcul de My 1 max, My 1 min et Kappa G
                Dim My1max As Double = Math.Max(Math.Abs(Res.efforts(0, combi, Position.MOMENT_Y)), Math.Abs(Res.efforts(10, combi, Position.MOMENT_Y)))
                Dim My1min As Double = Math.Min(Math.Abs(Res.efforts(0, combi, Position.MOMENT_Y)), Math.Abs(Res.efforts(10, combi, Position.MOMENT_Y)))
                If Math.Abs(Res.efforts(0, combi, Position.MOMENT_Y)) = My1max Then
                    My1max = Res.efforts(0, combi, Position.MOMENT_Y)
                    My1min = Res.efforts(10, combi, Position.MOMENT_Y)
                Else
                    My1max = Res.efforts(10, combi, Position.MOMENT_Y)
                    My1min = Res.efforts(0, combi, Position.MOMENT_Y)
                End If
                ' When both end moments are zero this divides 0 by 0 and gives NaN, which does no
                ' harm only because kG is then 0, with no moment at all, or taken from psiG = 0
                ' below, and KappaG is not read.
                Dim KappaG As Double = My1min / My1max
                'Calcul du k selon les 4 cas :
                Dim kG As Double
                ' kG is 0 when both end moments and the middle moment are zero.
                If My1max = 0 And Res.efforts(5, combi, Position.MOMENT_Y) = 0 Then 'division par 0
                    kG = 0
                ElseIf CBextG = True Then 'Gangement avec moment à l'extrémité
                    ' With KappaG = -0.667 this is 0.6 - 0.267 = 0.333, raised to the 0.4 floor.
                    kG = Math.Max(0.4, 0.6 + 0.4 * KappaG)
                Else
                    'Calcul des deux conditions de kG
                    Dim My2max As Double = Res.efforts(5, combi, Position.MOMENT_Y)
                    ' The middle moment is smaller than the larger end moment, so psiG = middle /
                    ' end lies between -1 and 1; e.g. middle 15 and end 30 give psiG = 0.5 and kG
                    ' = max(0.4, 0.6) = 0.6.
                    If Math.Abs(My2max) < Math.Abs(My1max) Then 'Cas : Moment est une bosse
                        Dim psiG As Double = My2max / My1max
                        If psiG >= 0 Then 'First case of hump
                            kG = Math.Max(0.4, 0.2 + 0.8 * psiG)
                        Else 'Second case of hump
                            ' For a negative psiG the formula depends on the sign of KappaG and on
                            ' whether only point loads act; e.g. psiG = -0.5 and KappaG = 0.5 with
                            ' no point flag give max(0.4, 0.1 + 0.4) = 0.5.
                            If KappaG >= 0 Then 'Premier cas
                                If CBpointG = True Then 'Warning : Renforts
                                    kG = Math.Max(0.4, -0.8 * psiG)
                                Else
                                    kG = Math.Max(0.4, 0.1 - 0.8 * psiG)
                                End If
                            Else 'Deuxième cas
                                If CBpointG = True Then 'Warning : Renforts
                                    kG = Math.Max(0.4, 0.2 * -KappaG - 0.8 * psiG)
                                Else
                                    kG = Math.Max(0.4, 0.1 * (1 - KappaG) - 0.8 * psiG)
                                End If
                            End If
                        End If
                    Else 'cas : Moment est une cuvette
                        ' Reaching here means |My2max| >= |My1max|, and the earlier zero check
                        ' keeps both from being 0, so My2max is never 0 in this division.
                        Dim psiG As Double = My1max / My2max
                        ' Here psiG = end / middle lies between -1 and 1, so 0.9 + 0.1·psiG ranges
                        ' from 0.8 to 1 and 0.95 + 0.05·psiG from 0.9 to 1, with no 0.4 floor.
                        If psiG >= 0 Then 'First case of hump
                            If CBpointG = True Then 'Warning : Renforts
                                kG = 0.9 + 0.1 * psiG
                            Else
                                kG = 0.95 + 0.05 * psiG
                            End If
                        Else 'Second case of hump
                            ' For negative psiG with KappaG >= 0 the formulas equal the psiG >= 0
                            ' ones; only a negative KappaG brings in the (1 + 2·KappaG) factor.
                            If KappaG >= 0 Then 'Premier cas
                                If CBpointG = True Then 'Warning : Renforts
                                    kG = 0.9 + 0.1 * psiG
                                Else
                                    kG = 0.95 + 0.05 * psiG
                                End If
                            Else 'Deuxième cas
                                If CBpointG = True Then 'Warning : Renforts
                                    kG = 0.9 + 0.1 * psiG * (1 + 2 * KappaG)
                                Else
                                    kG = 0.95 + 0.05 * psiG * (1 + 2 * KappaG)
                                End If
                            End If
                        End If
                    End If
                End If
                'Calcul de Mz 1 max, Mz 1 min et Kappa D
                Dim Mz1max As Double = Math.Max(Math.Abs(Res.efforts(0, combi, Position.MOMENT_Z)), Math.Abs(Res.efforts(10, combi, Position.MOMENT_Z)))
                Dim Mz1min As Double = Math.Min(Math.Abs(Res.efforts(0, combi, Position.MOMENT_Z)), Math.Abs(Res.efforts(10, combi, Position.MOMENT_Z)))
                If Math.Abs(Res.efforts(0, combi, Position.MOMENT_Z)) = Mz1max Then
                    Mz1max = Res.efforts(0, combi, Position.MOMENT_Z)
                    Mz1min = Res.efforts(10, combi, Position.MOMENT_Z)
                Else
                    Mz1max = Res.efforts(10, combi, Position.MOMENT_Z)
                    Mz1min = Res.efforts(0, combi, Position.MOMENT_Z)
                End If
                Dim KappaD As Double = Mz1min / Mz1max
                'Calcul du k selon les 4 cas :
                Dim kD As Double
                If Mz1max = 0 And Res.efforts(5, combi, Position.MOMENT_Z) = 0 Then 'division par 0
                    kD = 0
                ElseIf CBextD = True Then 'Devering avec moment à l'extrémité
                    kD = Math.Max(0.4, 0.6 + 0.4 * KappaD)
                Else
                    'Calcul des deux conditions de kD
                    Dim Mz2max As Double = Res.efforts(5, combi, Position.MOMENT_Z)
                    If Math.Abs(Mz2max) < Math.Abs(Mz1max) Then 'Cas : Moment est une bosse
                        Dim psiD As Double = Mz2max / Mz1max
                        If psiD >= 0 Then 'First case of hump
                            kD = Math.Max(0.4, 0.2 + 0.8 * psiD)
                        Else 'Second case of hump
                            If KappaD >= 0 Then 'Premier cas
                                If CBpointD = True Then 'Warning : Renforts
                                    kD = Math.Max(0.4, -0.8 * psiD)
                                Else
                                    kD = Math.Max(0.4, 0.1 - 0.8 * psiD)
                                End If
                            Else 'Deuxième cas
                                If CBpointD = True Then 'Warning : Renforts
                                    kD = Math.Max(0.4, 0.2 * -KappaD - 0.8 * psiD)
                                Else
                                    kD = Math.Max(0.4, 0.1 * (1 - KappaD) - 0.8 * psiD)
                                End If
                            End If
                        End If
                    Else 'cas : Moment est une cuvette
                        Dim psiD As Double = Mz1max / Mz2max
                        If psiD >= 0 Then 'First case of hump
                            If CBpointD = True Then 'Warning : Renforts
                                kD = 0.9 + 0.1 * psiD
                            Else
                                kD = 0.95 + 0.05 * psiD
                            End If
                        Else 'Second case of hump
                            If KappaD >= 0 Then 'Premier cas
                                If CBpointD = True Then 'Warning : Renforts
                                    kD = 0.9 + 0.1 * psiD
                                Else
                                    kD = 0.95 + 0.05 * psiD
                                End If
                            Else 'Deuxième cas
                                If CBpointD = True Then 'Warning : Renforts
                                    kD = 0.9 + 0.1 * psiD * (1 + 2 * KappaD)
                                Else
                                    kD = 0.95 + 0.05 * psiD * (1 + 2 * KappaD)
                                End If
                            End If
                        End If
                    End If
                End If
                'Calcul de F max
                Dim Fmax As Double = Math.Abs(Res.efforts(0, combi, Position.AXIAL))
                Dim My_max_comb As Double = 0
                Dim Mz_max_comb As Double = 0
                For i = 0 To 10
                    If My_max_comb < Math.Abs(Res.efforts(i, combi, Position.MOMENT_Y)) Then My_max_comb = Math.Abs(Res.efforts(i, combi, Position.MOMENT_Y))
                    If Mz_max_comb < Math.Abs(Res.efforts(i, combi, Position.MOMENT_Z)) Then Mz_max_comb = Math.Abs(Res.efforts(i, combi, Position.MOMENT_Z))
                Next
                ' Same Aire·fy scaling as the Aire·fy·0.1 divisor in the rectangular path.
                Dim MP0 As Double = Aire * Profile_choisi.fy / 10
                ' Only one axis feeds EHS_psi: y when no zz box is checked, otherwise z, even if y
                ' moments also exist.
                If (Not (CB_GzzDisLoad.Checked = True Or CB_GzzPointLoad.Checked = True Or CB_GzzEndMoments.Checked = True Or CB_Q1zzDisLoad.Checked = True Or CB_Q1zzPointLoad.Checked = True Or CB_Q1zzEndMoments.Checked = True Or CB_Q2zzDisLoad.Checked = True Or CB_Q2zzPointLoad.Checked = True Or CB_Q2zzEndMoments.Checked = True)) Then 'Cas flexion axe yy
                    Dim Mel_yy As Double = Module_flexion_el_yyEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur)
                    Dim MPC_y As Double = Profile_choisi.fy * Mel_yy * 0.001
                    ' E.g. Fmax = N = 100, MP0 = 500 and kG·M / MPC_y = 0.1 give (0.2 - 0.1) /
                    ' (0.2 + 0.1) = 0.333; with no moment the ratio is Fmax / N.
                    Res.EHS_psi(combi) = ((Fmax / MP0 - kG * My_max_comb / MPC_y) / (N / MP0 + kG * My_max_comb / MPC_y))
                Else 'flexion axe zz
                    Dim Mel_zz As Double = Module_flexion_el_zzEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur)
                    Dim MPC_z As Double = Profile_choisi.fy * Mel_zz * 0.001
                    Res.EHS_psi(combi) = ((Fmax / MP0 - kD * Mz_max_comb / MPC_z) / (N / MP0 + kD * Mz_max_comb / MPC_z))
                End If
                'caract de flamb du profil fictif
                Dim caract_fA As Double = Res.caract_fict(combi, 0)                       'Aire
                Dim caract_fiz As Double = Res.caract_fict(combi, 1)                      'Inertie
                Dim caract_flam As Double = Res.caract_fict(combi, 3)                     'longueur de flambement
                'Force critique pour le calcul du coeff critique
                Dim NcrZ As Double = Pi ^ 2 * Profile_choisi.E * Iz * 10 ^ -5 / Poutre.Longueur ^ 2
                'Coeff critique
                Res.R_crGz(pos, combi) = NcrZ / N
                'Maj label et textbox
                RTB_acGy.Text = String.Empty
                RTB_acGy.SelectedText = dico("AC")
                RTB_acGy.SelectedText = " R"
                RTB_acGy.SelectionFont = pstfont
                RTB_acGy.SelectionCharOffset = -3
                RTB_acGy.SelectedText = "cr,G"
                TB_acGy.Text = Math.Round(Res.R_crGz(pos, combi), 2)
                ' E.g. buckling length 1.2 and area 1.0 give lambda_racine = 1.2, and with R_crGz
                ' = 4.8 the slenderness is sqrt(0.25) = 0.5.
                Dim lambda_racine As Double = caract_flam * caract_fA
                Res.EHS_LambdaG = ((lambda_racine / Res.R_crGz(pos, combi)) ^ 0.5)
                'Maj label et textbox
                RTB_glo_rsy.Text = String.Empty
                RTB_glo_rsy.SelectedText = dico("GLORS")
                RTB_glo_rsy.SelectionFont = symfo
                RTB_glo_rsy.SelectedText = " l"
                RTB_glo_rsy.SelectionFont = pstfont
                RTB_glo_rsy.SelectionCharOffset = -3
                RTB_glo_rsy.SelectedText = "G"
                TB_glo_rsy.Text = Math.Round(Res.EHS_LambdaG, 2)
                'calculer KhiL
                Dim Amax As Double = Math.Max((Res.R_crGz(pos, combi) / lambda_racine) ^ (1 / 4), 1)
                ' With buckling length 1.2 and Amax 1.414 this is 1 - 0.1667 / 1.414 = 0.882; a
                ' buckling length of 1 or less makes it 1.
                Dim KhiLGz As Double = Math.Min(1 - (1 - 1 / caract_flam) / Amax, 1)
                Dim KhiLGy As Double
                ' With fy = 355 eps is sqrt(235 / 355) = 0.814.
                Dim eps As Double = (235 / Profile_choisi.fy) ^ 0.5
                If Profile_choisi.Norme = 10219 Then
                    ' With EHS_psi = 0.333 and eps = 0.814 this gives 0.3·0.667 + 0.6·0.814 =
                    ' 0.688, and the Else formula gives 0.445.
                    KhiLGy = 0.3 * (1 - Res.EHS_psi(combi)) + 0.6 * eps
                Else
                    KhiLGy = 0.35 * (1 - Res.EHS_psi(combi)) + 0.26 * eps
                End If
                ' Clamped at 0, so small slenderness adds nothing; with the numbers above,
                ' 0.688·(0.939·0.5 - 0.2) = 0.186.
                Dim eta As Double = Max(0, KhiLGy * (KhiLGz ^ 0.5 * Res.EHS_LambdaG - 0.2))
                Dim ai As Double = 0.5 * (1 + eta + KhiLGz * Res.EHS_LambdaG ^ 2)
                ' Continuing: ai = 0.5·(1.186 + 0.2205) = 0.703, the root is sqrt(0.494 - 0.2205)
                ' = 0.523, and the factor is min(0.882, 0.882 / 1.226) = 0.719. It is stored in
                ' RHS_KhiG, the same field the rectangular path fills, so the checks below read
                ' one value.
                Res.RHS_KhiG = Min(KhiLGz, KhiLGz / (ai + (ai ^ 2 - KhiLGz * Res.EHS_LambdaG ^ 2) ^ 0.5))
                ' As in the rectangular path, a non-positive axial force at pos sets the global
                ' factor to 1, overriding the value just computed.
                If Res.efforts(pos, combi, Position.AXIAL) <= 0 Then
                    Res.RHS_KhiG = 1
                Else
                    Res.RHS_KhiG = Min(KhiLGz, KhiLGz / (ai + (ai ^ 2 - KhiLGz * Res.EHS_LambdaG ^ 2) ^ 0.5))
                End If
            End If

            'Défini les cases de texte de verifications
            TB_ae.Text = Math.Round(Res.alpha_ela(pos, combi), 2)                                   'Coeff Alpha elastique
            TB_loc_rs.Text = Math.Round(Res.RHS_lambdaL(pos, combi), 2)                             'Lambda local
            TB_loc_if.Text = Math.Round(Res.RHS_KhiL(pos, combi), 2)                                'Khi local
            ' A product of exactly 1 counts as passing and is written with " > 1"; the two
            ' branches differ only in colour and in the final comparison text.
            If Res.RHS_KhiL(pos, combi) * Res.alpha_ela(pos, combi) >= 1 Then               'Si >1
                RTB_loc_verif.Text = String.Empty
                RTB_loc_verif.SelectionColor = Color.Green
                RTB_loc_verif.SelectionFont = symfo
                ' In the Symbol font "c" renders as chi, followed by the subscript L.
                RTB_loc_verif.SelectedText = "c"
                RTB_loc_verif.SelectionFont = pstfont
                RTB_loc_verif.SelectionCharOffset = -3
                RTB_loc_verif.SelectedText = "L"
                RTB_loc_verif.SelectionFont = ffont
                RTB_loc_verif.SelectionCharOffset = 0
                RTB_loc_verif.SelectedText = " R"
                RTB_loc_verif.SelectionFont = pstfont
                RTB_loc_verif.SelectionCharOffset = -3
                RTB_loc_verif.SelectedText = "el"
                RTB_loc_verif.SelectionFont = ffont
                RTB_loc_verif.SelectionCharOffset = 0
                RTB_loc_verif.SelectedText = " = "
                ' The rounded Double becomes text by implicit conversion, so its decimal separator
                ' follows the current culture.
                RTB_loc_verif.SelectedText = Math.Round(Res.RHS_KhiL(pos, combi) * Res.alpha_ela(pos, combi), 2)
                RTB_loc_verif.SelectedText = " > 1"
            Else
                RTB_loc_verif.Text = String.Empty
                RTB_loc_verif.SelectionColor = Color.Red
                RTB_loc_verif.SelectionFont = symfo
                RTB_loc_verif.SelectedText = "c"
                RTB_loc_verif.SelectionFont = pstfont
                RTB_loc_verif.SelectionCharOffset = -3
                RTB_loc_verif.SelectedText = "L"
                RTB_loc_verif.SelectionFont = ffont
                RTB_loc_verif.SelectionCharOffset = 0
                RTB_loc_verif.SelectedText = " R"
                RTB_loc_verif.SelectionFont = pstfont
                RTB_loc_verif.SelectionCharOffset = -3
                RTB_loc_verif.SelectedText = "el"
                RTB_loc_verif.SelectionFont = ffont
                RTB_loc_verif.SelectionCharOffset = 0
                RTB_loc_verif.SelectedText = " = "
                RTB_loc_verif.SelectedText = Math.Round(Res.RHS_KhiL(pos, combi) * Res.alpha_ela(pos, combi), 2)
                RTB_loc_verif.SelectedText = " < 1"
            End If
            ' The global check multiplies the global factor by KhiLRel_min, which depends only on
            ' the combination, not on the position.
            TB_glo_if.Text = Math.Round(Res.RHS_KhiG, 2)                                            'Khi global
            If Res.RHS_KhiG * Res.RHS_KhiLRel_min(combi) >= 1 Then                          'Si >1
                ' Same layout as the local check: green with " > 1" for products of 1 or more, red
                ' with " < 1" otherwise.
                RTB_glo_verif.Text = String.Empty
                RTB_glo_verif.SelectionColor = Color.Green
                RTB_glo_verif.SelectionFont = symfo
                RTB_glo_verif.SelectedText = "c"
                RTB_glo_verif.SelectionFont = pstfont
                RTB_glo_verif.SelectionCharOffset = -3
                RTB_glo_verif.SelectedText = "G"
                RTB_glo_verif.SelectionFont = symfo
                RTB_glo_verif.SelectionCharOffset = 0
                RTB_glo_verif.SelectedText = " (c"
                RTB_glo_verif.SelectionFont = pstfont
                RTB_glo_verif.SelectionCharOffset = -3
                RTB_glo_verif.SelectedText = "L"
                RTB_glo_verif.SelectionFont = ffont
                RTB_glo_verif.SelectionCharOffset = 0
                RTB_glo_verif.SelectedText = " R"
                RTB_glo_verif.SelectionFont = pstfont
                RTB_glo_verif.SelectionCharOffset = -3
                RTB_glo_verif.SelectedText = "el"
                RTB_glo_verif.SelectionFont = ffont
                RTB_glo_verif.SelectionCharOffset = 0
                RTB_glo_verif.SelectedText = ")"
                RTB_glo_verif.SelectionFont = pstfont
                RTB_glo_verif.SelectionCharOffset = -3
                RTB_glo_verif.SelectedText = "min"
                RTB_glo_verif.SelectionFont = ffont
                RTB_glo_verif.SelectionCharOffset = 0
                RTB_glo_verif.SelectedText = " = "
                RTB_glo_verif.SelectedText = Math.Round(Res.RHS_KhiG * Res.RHS_KhiLRel_min(combi), 2)
                RTB_glo_verif.SelectedText = " > 1"
            Else
                RTB_glo_verif.Text = String.Empty
                RTB_glo_verif.SelectionColor = Color.Red
                RTB_glo_verif.SelectionFont = symfo
                RTB_glo_verif.SelectedText = "c"
                RTB_glo_verif.SelectionFont = pstfont
                RTB_glo_verif.SelectionCharOffset = -3
                RTB_glo_verif.SelectedText = "G"
                RTB_glo_verif.SelectionFont = symfo
                RTB_glo_verif.SelectionCharOffset = 0
                RTB_glo_verif.SelectedText = " (c"
                RTB_glo_verif.SelectionFont = pstfont
                RTB_glo_verif.SelectionCharOffset = -3
                RTB_glo_verif.SelectedText = "L"
                RTB_glo_verif.SelectionFont = ffont
                RTB_glo_verif.SelectionCharOffset = 0
                RTB_glo_verif.SelectedText = " R"
                RTB_glo_verif.SelectionFont = pstfont
                RTB_glo_verif.SelectionCharOffset = -3
                RTB_glo_verif.SelectedText = "el"
                RTB_glo_verif.SelectionFont = ffont
                RTB_glo_verif.SelectionCharOffset = 0
                RTB_glo_verif.SelectedText = ")"
                RTB_glo_verif.SelectionFont = pstfont
                RTB_glo_verif.SelectionCharOffset = -3
                RTB_glo_verif.SelectedText = "min"
                RTB_glo_verif.SelectionFont = ffont
                RTB_glo_verif.SelectionCharOffset = 0
                RTB_glo_verif.SelectedText = " = "
                RTB_glo_verif.SelectedText = Math.Round(Res.RHS_KhiG * Res.RHS_KhiLRel_min(combi), 2)
                RTB_glo_verif.SelectedText = " < 1"
            End If
            'Dans le cas où aucune sollicitation tous les menues sont inutiisables : Message
            If Res.efforts(pos, combi, Position.AXIAL) <> 0 Or Res.efforts(pos, combi, Position.MOMENT_Y) <> 0 Or Res.efforts(pos, combi, Position.MOMENT_Z) <> 0 Then 'Cas où il y a au moins un type d'effort
                GB_local.Visible = True
                RTB_Noverif.Visible = False
            Else
                GB_local.Visible = False
                RTB_Noverif.Visible = True
                RTB_Noverif.Text = String.Empty
                RTB_Noverif.SelectionFont = ffont
                RTB_Noverif.SelectionCharOffset = 0
                ' Chr(13) and Chr(10) put the dictionary message on its own line below "Local".
                RTB_Noverif.SelectedText = "Local" & Chr(13) & Chr(10)
                RTB_Noverif.SelectedText = dico("NOVERIF")
            End If


        Catch ex As Exception
            ' A missing dictionary key, a failed index or any other exception ends the update
            ' here; boxes written before the failure keep their new text.
            Exit Sub
        End Try
    End Sub


End Class
