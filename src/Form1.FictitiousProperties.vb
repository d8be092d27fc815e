' Computes, for one load combination `num_comb`, four load factors of the chosen profile and
' stores them in `Res.caract_fict(num_comb, 0..3)`. Bending at sections 0, 5 and 10 of
' `Res.efforts` is turned into equivalent moments through factors Bm and Bm_g, which depend on the
' y-y and z-z load checkboxes. These moments give an elastic first-yield factor from a sweep of
' points around the section. Two external solvers are then run through text files in their own
' working subfolders to get a critical local buckling factor and a plastic load factor. All
' results feed a slenderness-based final factor, so `Res.efforts` must be filled for the
' combination before the call.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Formule de calcul due caracteristiques fictives
    ''' </summary>
    Private Sub caracteristiques_fictives(ByVal num_comb As Integer)

        Dim A As Double
        Dim Iy As Double
        Dim Iz As Double
        Dim Wy As Double
        Dim Wz As Double

        Dim My_el As Double
        Dim Mz_el As Double
        Dim Npl As Double


        Dim y_client As Double
        Dim z_client As Double

        ' The same helpers are called again when the LBA input is written, so the solver receives
        ' the same area and inertias used in the stress sweep.
        A = AireEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur)
        Iy = Inertie_yyEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur)
        Iz = Inertie_zzEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur)
        Wy = Module_flexion_el_yyEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur)
        Wz = Module_flexion_el_zzEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur)

        ' Npl, My_el and Mz_el are used only as the denominators of the Slenderness ratios further
        ' down. The 1/10 and 10^-3 factors scale them for comparison with the Res.efforts values.
        Npl = A * Profile_choisi.fy / 10
        My_el = Profile_choisi.fy * Wy * 10 ^ -3
        Mz_el = Profile_choisi.fy * Wz * 10 ^ -3

        ' These are half the width and height measured to the wall midline. Example: Largeur 100
        ' and Epaisseur 5 give y_client = 47.5. They are the semi-axes of the points swept in the
        ' plastic-load loop.
        y_client = (Profile_choisi.Section.Largeur - Profile_choisi.Section.Epaisseur) / 2
        z_client = (Profile_choisi.Section.Hauteur - Profile_choisi.Section.Epaisseur) / 2

        Dim Dis As Boolean
        Dim PL As Boolean
        Dim EM As Boolean


        Dim Dis_g As Boolean
        Dim PL_g As Boolean
        Dim EM_g As Boolean

        ' PL is true only when a point load is ticked and no distributed load is. EM is true only
        ' when end moments are ticked with neither distributed nor point loads. When distributed
        ' and point loads are mixed, both are false, and the non-PL formulas below apply.
        Dis = (CB_GyyDisLoad.Checked = True Or CB_Q1yyDisLoad.Checked = True Or CB_Q2yyDisLoad.Checked = True) And (CB_GyyPointLoad.Checked = False And CB_Q1yyPointLoad.Checked = False And CB_Q2yyPointLoad.Checked = False)
        PL = (CB_GyyPointLoad.Checked = True Or CB_Q1yyPointLoad.Checked = True Or CB_Q2yyPointLoad.Checked = True) And (CB_GyyDisLoad.Checked = False And CB_Q1yyDisLoad.Checked = False And CB_Q2yyDisLoad.Checked = False)
        EM = (CB_GyyEndMoments.Checked = True Or CB_Q1yyEndMoments.Checked = True Or CB_Q2yyEndMoments.Checked = True) And (CB_GyyDisLoad.Checked = False And CB_Q1yyDisLoad.Checked = False And CB_Q2yyDisLoad.Checked = False And CB_GyyPointLoad.Checked = False And CB_Q1yyPointLoad.Checked = False And CB_Q2yyPointLoad.Checked = False)

        ' Same classification for the z-z checkboxes; PL_g and EM_g drive Bm_g.
        Dis_g = (CB_GzzDisLoad.Checked = True Or CB_Q1zzDisLoad.Checked = True Or CB_Q2zzDisLoad.Checked = True) And (CB_GzzPointLoad.Checked = False And CB_Q1zzPointLoad.Checked = False And CB_Q2zzPointLoad.Checked = False)
        PL_g = (CB_GzzPointLoad.Checked = True Or CB_Q1zzPointLoad.Checked = True Or CB_Q2zzPointLoad.Checked = True) And (CB_GzzDisLoad.Checked = False And CB_Q1zzDisLoad.Checked = False And CB_Q2zzDisLoad.Checked = False)
        EM_g = (CB_GzzEndMoments.Checked = True Or CB_Q1zzEndMoments.Checked = True Or CB_Q2zzEndMoments.Checked = True) And (CB_GzzDisLoad.Checked = False And CB_Q1zzDisLoad.Checked = False And CB_Q2zzDisLoad.Checked = False And CB_GzzPointLoad.Checked = False And CB_Q1zzPointLoad.Checked = False And CB_Q2zzPointLoad.Checked = False)

        ''''''''''''' y-y'''''''''''''''''
        Dim Bm As Double
        Dim Mx As Double
        Dim Mfond As Double

        ' Mx takes the end moment of sections 0 and 10 with the larger magnitude, and Mfond the
        ' other, both with their signs, so Mfond / Mx is negative in double curvature.
        Mx = Math.Max(Math.Abs(Res.efforts(0, num_comb, Position.MOMENT_Y)), Math.Abs(Res.efforts(10, num_comb, Position.MOMENT_Y)))
        Mfond = Math.Min(Math.Abs(Res.efforts(0, num_comb, Position.MOMENT_Y)), Math.Abs(Res.efforts(10, num_comb, Position.MOMENT_Y)))
        ' When both ends have equal magnitude, section 0 is taken as Mx. Example: end moments -30
        ' and 20 give Mx = -30, Mfond = 20 and K1fond = -0.667.
        If Math.Abs(Res.efforts(0, num_comb, Position.MOMENT_Y)) = Mx Then
            Mx = Res.efforts(0, num_comb, Position.MOMENT_Y)
            Mfond = Res.efforts(10, num_comb, Position.MOMENT_Y)
        Else
            Mx = Res.efforts(10, num_comb, Position.MOMENT_Y)
            Mfond = Res.efforts(0, num_comb, Position.MOMENT_Y)
        End If

        Dim fd As Double
        Dim phi As Double
        Dim K1fond As Double

        ' This is computed before the Mx = 0 check. Double division by zero yields NaN or Infinity
        ' rather than an exception, and with Mx = 0 Bm is set without reading this value: 0, or
        ' from phi = Mx / fd = 0.
        K1fond = Mfond / Mx
        ' With no moment at the ends nor at midspan there is no y-y bending: Bm and Myd are 0.
        If Mx = 0 And Res.efforts(5, num_comb, Position.MOMENT_Y) = 0 Then
            Bm = 0
        Else
            ' End moments alone: K1fond = 1 (uniform moment) gives Bm = 1.0, and K1fond = -0.5
            ' gives 0.4, the floor.
            If EM Then
                '' End MomentS
                Bm = Math.Max(0.4, 0.6 + 0.4 * K1fond)
            Else
                ' fd is the moment at section 5, the middle of the 0..10 stations, compared
                ' against the governing end moment.
                fd = Res.efforts(5, num_comb, Position.MOMENT_Y)

                ' When |fd| < |Mx|, phi = fd / Mx stays inside (-1, 1). Otherwise phi = Mx / fd,
                ' and fd cannot be zero there because Mx and fd are not both zero.
                If Math.Abs(fd) < Math.Abs(Mx) Then
                    phi = fd / Mx
                    If phi >= 0 Then
                        ' Midspan and end moments have the same sign here. Example: phi = 0.5
                        ' gives 0.6, and phi = 0.1 gives 0.28, raised to the 0.4 floor.
                        Bm = Math.Max(0.4, 0.2 + 0.8 * phi)
                    Else
                        ' phi < 0 means the midspan moment opposes Mx. The case then splits on
                        ' whether the two end moments share a sign (K1fond >= 0).
                        If K1fond >= 0 Then
                            If PL Then
                                Bm = Math.Max(0.4, -0.8 * phi)
                            Else
                                Bm = Math.Max(0.4, 0.1 - 0.8 * phi)
                            End If
                        Else
                            If PL Then
                                ' Example: K1fond = -0.5 and phi = -0.5 give 0.1 + 0.4 = 0.5.
                                Bm = Math.Max(0.4, 0.2 * (-K1fond) - 0.8 * phi)
                            Else
                                Bm = Math.Max(0.4, 0.1 * (1 - K1fond) - 0.8 * phi)
                            End If
                        End If
                    End If
                Else
                    ' Here the midspan moment dominates, so |phi| <= 1. Unlike the branch above,
                    ' these formulas have no 0.4 floor. Example: Mx = 20 and fd = 40 without PL
                    ' give 0.95 + 0.05 * 0.5 = 0.975.
                    phi = Mx / fd
                    If phi >= 0 Then
                        If PL Then
                            Bm = 0.9 + 0.1 * phi
                        Else
                            Bm = 0.95 + 0.05 * phi
                        End If
                    Else
                        If K1fond >= 0 Then
                            If PL Then
                                Bm = 0.9 + 0.1 * phi
                            Else
                                Bm = 0.95 + 0.05 * phi
                            End If
                        Else
                            If PL Then
                                ' Example: phi = -0.5 and K1fond = -0.5 make (1 + 2 * K1fond)
                                ' zero, so Bm = 0.9.
                                Bm = 0.9 + 0.1 * phi * (1 + 2 * K1fond)
                            Else
                                Bm = 0.95 + 0.05 * phi * (1 + 2 * K1fond)
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ''''''''''''''' z-z'''''''''''''''''

        Dim Bm_g As Double
        Dim Mx_g As Double
        Dim Mfond_g As Double

        ' The z-z block mirrors the y-y logic with MOMENT_Z, the zz checkbox flags and the _g
        ' variables. Any change to one block must be repeated in the other.
        Mx_g = Math.Max(Math.Abs(Res.efforts(0, num_comb, Position.MOMENT_Z)), Math.Abs(Res.efforts(10, num_comb, Position.MOMENT_Z)))
        Mfond_g = Math.Min(Math.Abs(Res.efforts(0, num_comb, Position.MOMENT_Z)), Math.Abs(Res.efforts(10, num_comb, Position.MOMENT_Z)))
        If Math.Abs(Res.efforts(0, num_comb, Position.MOMENT_Z)) = Mx_g Then
            Mx_g = Res.efforts(0, num_comb, Position.MOMENT_Z)
            Mfond_g = Res.efforts(10, num_comb, Position.MOMENT_Z)
        Else
            Mx_g = Res.efforts(10, num_comb, Position.MOMENT_Z)
            Mfond_g = Res.efforts(0, num_comb, Position.MOMENT_Z)
        End If

        Dim fd_g As Double
        Dim phi_g As Double
        Dim K1fond_g As Double

        K1fond_g = Mfond_g / Mx_g
        If Mx_g = 0 And Res.efforts(5, num_comb, Position.MOMENT_Z) = 0 Then
            Bm_g = 0
        Else
            If EM_g Then
                '' End MomentS
                Bm_g = Math.Max(0.4, 0.6 + 0.4 * K1fond_g)
            Else
                fd_g = Res.efforts(5, num_comb, Position.MOMENT_Z)

                If Math.Abs(fd_g) < Math.Abs(Mx_g) Then
                    phi_g = fd_g / Mx_g
                    If phi_g >= 0 Then
                        Bm_g = Math.Max(0.4, 0.2 + 0.8 * phi_g)
                    Else
                        If K1fond_g >= 0 Then
                            If PL_g Then
                                Bm_g = Math.Max(0.4, -0.8 * phi_g)
                            Else
                                Bm_g = Math.Max(0.4, 0.1 - 0.8 * phi_g)
                            End If
                        Else
                            If PL_g Then
                                Bm_g = Math.Max(0.4, 0.2 * (-K1fond_g) - 0.8 * phi_g)
                            Else
                                Bm_g = Math.Max(0.4, 0.1 * (1 - K1fond_g) - 0.8 * phi_g)
                            End If
                        End If
                    End If
                Else
                    phi_g = Mx_g / fd_g
                    If phi_g >= 0 Then
                        If PL_g Then
                            Bm_g = 0.9 + 0.1 * phi_g
                        Else
                            Bm_g = 0.95 + 0.05 * phi_g
                        End If
                    Else
                        If K1fond_g >= 0 Then
                            If PL_g Then
                                Bm_g = 0.9 + 0.1 * phi_g
                            Else
                                Bm_g = 0.95 + 0.05 * phi_g
                            End If
                        Else
                            If PL_g Then
                                Bm_g = 0.9 + 0.1 * phi_g * (1 + 2 * K1fond_g)
                            Else
                                Bm_g = 0.95 + 0.05 * phi_g * (1 + 2 * K1fond_g)
                            End If
                        End If
                    End If
                End If
            End If
        End If


        Dim N As Double

        ' Only the axial force at section 0 is used, and its sign is dropped, so tension and
        ' compression give the same factors.
        N = Math.Abs(Res.efforts(0, num_comb, Position.AXIAL))

        Dim My_0 As Double
        Dim Mz_0 As Double
        Dim Myd As Double, Mzd As Double
        Dim RapportN As Double

        Dim E_Critical As Double

        ' My_0 and Mz_0 start at 0 and keep the largest absolute moment over sections 0 to 10.
        ' Example: moments -12, 30 and -45 give 45.
        For index = 0 To 10
            If My_0 < Math.Abs(Res.efforts(index, num_comb, Position.MOMENT_Y)) Then
                My_0 = Math.Abs(Res.efforts(index, num_comb, Position.MOMENT_Y))
            End If
            If Mz_0 < Math.Abs(Res.efforts(index, num_comb, Position.MOMENT_Z)) Then
                Mz_0 = Math.Abs(Res.efforts(index, num_comb, Position.MOMENT_Z))
            End If
        Next

        RapportN = N
        ' With Bm = 0 (no bending in that plane) the design moment is 0 whatever My_0 holds.
        Myd = Bm * My_0
        Mzd = Bm_g * Mz_0

        ''''''''''''''''''''''''' Plastic Load '''''''''''''''''''''''''''''''
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim N_N As Integer
        Dim M(,) As Double
        Dim slice As Double
        Dim E_Section As Double

        N_N = 30

        ' The array has 31 rows (0 to N_N) and three columns; the loop fills only columns 0 and 1
        ' with the y and z coordinates of each point.
        ReDim M(N_N, 2)
        slice = 1.570796326795 / N_N


        Dim Section_Area As Double
        Dim Pl_Load As Double

        ' The 31 points run along a quarter of the ellipse with semi-axes y_client and z_client,
        ' from (y_client, 0) towards the z axis.
        For index = 0 To N_N
            M(index, 0) = y_client * Math.Cos(index * slice)
            M(index, 1) = z_client * Math.Sin(index * slice)
            ' At each point the axial stress and the two bending stresses are added as absolute
            ' values. Myd pairs with the z coordinate and Mzd with the y coordinate. E_Section
            ' starts at 0 and keeps the largest sum.
            Section_Area = Math.Abs(RapportN / A) * 10000 + (Math.Abs(Myd * M(index, 1) / Iy) + Math.Abs(Mzd * M(index, 0) / Iz)) * 100000
            E_Section = Math.Max(E_Section, Section_Area)
        Next

        ' The factor is fy over the largest stress sum, i.e. the multiplier at which the worst
        ' point first reaches fy. With no axial force and no moments, E_Section stays 0 and the
        ' Double division yields Infinity.
        Pl_Load = Profile_choisi.fy * 1000 / E_Section

        Res.caract_fict(num_comb, 0) = Pl_Load

        ''''''''''''''''''''''''' Critical Load '''''''''''''''''''''''''''''''
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Environment.CurrentDirectory = Path_WorkRep & "\EHS_Critical_Local_Buckling"
        ' The file is overwritten each run. Each Double passes through Replace(",", ".") so the
        ' solver always reads dot decimals, whatever the culture's separator.
        Using strwriter_Critic_Loc_Buckl_LBA As New IO.StreamWriter("InputFile_LBA.txt", False, System.Text.Encoding.Default)
            ' The first line holds half the midline height and width, and the thickness, each
            ' divided by 1000, followed by EHS_El_numbofwalls.
            strwriter_Critic_Loc_Buckl_LBA.WriteLine(Replace((Profile_choisi.Section.Hauteur - Profile_choisi.Section.Epaisseur) / 2000, ",", ".") & " " & Replace((Profile_choisi.Section.Largeur - Profile_choisi.Section.Epaisseur) / 2000, ",", ".") & " " & Replace(Profile_choisi.Section.Epaisseur / 1000, ",", ".") & " " & Parametres_calcul.EHS_El_numbofwalls)
            ' Area and inertias are written as their text followed by a literal e-4 or e-8
            ' exponent.
            strwriter_Critic_Loc_Buckl_LBA.WriteLine(Replace(AireEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur), ",", ".") & "e-4 " & Replace(Inertie_yyEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur), ",", ".") & "e-8 " & Replace(Inertie_zzEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur), ",", ".") & "e-8")
            strwriter_Critic_Loc_Buckl_LBA.WriteLine(Parametres_calcul.Young_modulus & " " & Replace(Parametres_calcul.Poisson_ratio, ",", "."))
            ' The load line is N, Mzd and then Myd with its sign flipped; the PLP input below uses
            ' the same order and sign.
            strwriter_Critic_Loc_Buckl_LBA.WriteLine(Replace(RapportN, ",", ".") & " " & Replace(Mzd, ",", ".") & " " & Replace(-Myd, ",", "."))
            strwriter_Critic_Loc_Buckl_LBA.WriteLine(Parametres_calcul.EHS_EL_maxnumbsteps & " " & Replace(Parametres_calcul.EHS_EL_parameter, ",", "."))
            strwriter_Critic_Loc_Buckl_LBA.WriteLine(Parametres_calcul.EHS_EL_export)
        End Using

        ' The output file is read right after this call, so the solver run must have finished when
        ' it returns.
        ShellWait("EHS_ElasticBucklingHollowSectionMembers.exe", "")

        ' Three lines are read and only the third is parsed. Its first ';' field is split at '=',
        ' and the text after '=' is the critical factor. "inf" becomes -1, which the Lambda_Barre
        ' step treats as no local buckling. If the file has fewer lines, ReadLine returns Nothing
        ' and Split throws.
        Using strreader_Critic_Loc_Buckl_LBA As New IO.StreamReader("OutputFile_LBA.txt", System.Text.Encoding.Default)

            Dim LBA_output As String
            Dim caract_fict() As String


            For index = 0 To 2
                LBA_output = strreader_Critic_Loc_Buckl_LBA.ReadLine
                If index = 2 Then
                    caract_fict = LBA_output.Split(";")

                    Dim caract_fict_2() As String

                    caract_fict_2 = caract_fict(0).Split("=")
                    If caract_fict_2(1).Trim = "inf" Then
                        E_Critical = -1
                    Else

                        If MyConst.SEPARATEURDECIMAL = "." Then
                            E_Critical = Convert.ToDouble(caract_fict_2(1).Trim)
                        Else
                            E_Critical = Convert.ToDouble(Replace(caract_fict_2(1).Trim, ".", ","))
                        End If

                    End If
                End If
            Next
        End Using


        ' Column 1 holds the critical factor, or -1 for "inf".
        Res.caract_fict(num_comb, 1) = E_Critical

        ' Same pattern for the plastic solver: it uses its own subfolder and writes the same
        ' geometry plus fiber count, E, fy * 1000 and the same load vector.
        Environment.CurrentDirectory = Path_WorkRep & "\EHS_Plastic_Load_Parameter"
        Using strwriter_Plas_Loa_Param_PLP As New IO.StreamWriter("InputFile_PLP.txt", False, System.Text.Encoding.Default)
            strwriter_Plas_Loa_Param_PLP.WriteLine(Replace((Profile_choisi.Section.Hauteur - Profile_choisi.Section.Epaisseur) / 2000, ",", ".") & " " & Replace((Profile_choisi.Section.Largeur - Profile_choisi.Section.Epaisseur) / 2000, ",", ".") & " " & Replace(Profile_choisi.Section.Epaisseur / 1000, ",", ".") & " " & Parametres_calcul.EHS_Pl_numbofwalls & " " & Parametres_calcul.EHS_Pl_numboffibers)
            strwriter_Plas_Loa_Param_PLP.WriteLine(Parametres_calcul.Young_modulus & " " & Profile_choisi.fy * 1000)
            strwriter_Plas_Loa_Param_PLP.WriteLine(Replace(RapportN, ",", ".") & " " & Replace(Mzd, ",", ".") & " " & Replace(-Myd, ",", "."))
            strwriter_Plas_Loa_Param_PLP.WriteLine(Parametres_calcul.EHS_Pl_maxnumbloadsteps & " " & Replace(Parametres_calcul.EHS_Pl_alpha, ",", ".") & " " & Parametres_calcul.EHS_Pl_maxnumbitersteps & " " & Replace(Parametres_calcul.EHS_Pl_beta, ",", "."))
            strwriter_Plas_Loa_Param_PLP.WriteLine(Parametres_calcul.EHS_Pl_export)
        End Using

        ShellWait("EHS_Plastic_Load_Parameter.exe", "")


        ' Only the second line is parsed. E_Section is reused here: its earlier value, the largest
        ' stress sum, is no longer needed once Pl_Load is set.
        Using strreader_Plas_Loa_Param_PLP As New IO.StreamReader("OutputFile_PLP.txt", System.Text.Encoding.Default)

            Dim PLP_output As String
            Dim caract_fict() As String

            For index = 0 To 1
                PLP_output = strreader_Plas_Loa_Param_PLP.ReadLine
                If index = 1 Then
                    caract_fict = PLP_output.Split(";")

                    Dim caract_fict_2() As String

                    caract_fict_2 = caract_fict(0).Split("=")
                    ' An empty field before '=' is recorded as -1.
                    If caract_fict_2(0) = "" Then
                        E_Section = -1
                    Else

                        If MyConst.SEPARATEURDECIMAL = "." Then
                            E_Section = Convert.ToDouble(caract_fict_2(1).Trim)
                        Else
                            E_Section = Convert.ToDouble(Replace(caract_fict_2(1).Trim, ".", ","))
                        End If

                    End If

                End If
            Next

        End Using
        ' Column 2 holds the plastic load factor read from the solver, or -1.
        Res.caract_fict(num_comb, 2) = E_Section


        Dim Slenderness As Double
        Dim Lambda_Barre As Double
        Dim Lambda_0 As Double
        Dim k_2 As Double
        Dim epsilon_u As Double
        Dim rho_d As Double
        Dim rho_m As Double
        Dim delta As Double
        Dim e_0_over_t As Double


        ' A critical factor of -1 ("inf" from the solver) means no local buckling: slenderness 0.
        ' Example: Pl_Load = 1.2 and E_Critical = 4.8 give 0.5.
        Lambda_Barre = If(E_Critical = -1, 0, (Pl_Load / E_Critical) ^ 0.5)

        Slenderness = (RapportN / Npl - Myd / My_el - Mzd / Mz_el) / (RapportN / Npl + Myd / My_el + Mzd / Mz_el)

        ' The y-y ratio is used only when no z-z load of any kind is ticked. With loads in both
        ' planes only Mzd enters. The ratio runs from -1 (pure bending) to 1 (pure axial).
        ' Example: N/Npl = 0.3 and Myd/My_el = 0.1 give 0.5.
        If (CB_GzzDisLoad.Checked = False And CB_GzzPointLoad.Checked = False And CB_GzzEndMoments.Checked = False) And (CB_Q1zzDisLoad.Checked = False And CB_Q1zzPointLoad.Checked = False And CB_Q1zzEndMoments.Checked = False) And (CB_Q2zzDisLoad.Checked = False And CB_Q2zzPointLoad.Checked = False And CB_Q2zzEndMoments.Checked = False) Then
            ''' N and My effects
            Slenderness = (RapportN / Npl - Myd / My_el) / (RapportN / Npl + Myd / My_el)
        Else
            '''' N and Mz effects
            Slenderness = (RapportN / Npl - Mzd / Mz_el) / (RapportN / Npl + Mzd / Mz_el)
        End If


        ' Lambda_0 falls from 0.43 at Slenderness -1 to 0.36 at Slenderness 1. Example:
        ' Slenderness 0.5 gives 0.43 - 0.07 * 0.5625 = 0.3906.
        Lambda_0 = 0.43 - 0.07 * ((1 + Slenderness) / 2) ^ 2

        ' epsilon_u is the yield strain, fy over E, used to normalise the strains below.
        epsilon_u = Profile_choisi.fy / Profile_choisi.E

        ' Norme 10219 uses fixed e_0_over_t and delta with an unfloored rho_m. Any other value
        ' derives all four parameters from fy/fu.
        If Profile_choisi.Norme = 10219 Then
            '''''' EN 10219

            e_0_over_t = 0.4

            delta = 0.45

            rho_m = 0.6 * (1 - Profile_choisi.fy / Profile_choisi.fu)
            k_2 = (Profile_choisi.fu - Profile_choisi.fy) / (delta * rho_m - epsilon_u)

        Else
            '''''' EC 3

            rho_m = Math.Max(0.06, 0.6 * (1 - Profile_choisi.fy / Profile_choisi.fu))

            ' Example: fy/fu = 0.8 gives rho_m = max(0.06, 0.12) = 0.12 and rho_d = 0.025. From
            ' these, e_0_over_t = 0.406, delta = 0.525, and k_2 = (fu - fy) / 0.038. rho_d is
            ' always clamped between 0.015 and 0.03.
            rho_d = Math.Min(0.03, Math.Max(0.015, 0.1 * Profile_choisi.fy / Profile_choisi.fu - 0.055))

            e_0_over_t = (rho_d + 0.25 * (rho_m - rho_d)) / rho_m
            delta = (rho_d + 0.4 * (rho_m - rho_d)) / rho_m
            k_2 = (Profile_choisi.fu - Profile_choisi.fy) / (delta * rho_m - rho_d)


        End If

        ' Lambda_Barre is 0 whenever the critical factor was -1, so that case always takes this
        ' branch. If neither StrBMethod nor DefBMethod is set, column 3 is left unchanged.
        If Lambda_Barre <= Lambda_0 Then

            ' The factor is interpolated from 1 at Lambda_0 towards E_Section / Pl_Load at
            ' Lambda_Barre = 0.25, capped by 1.5 and by that ratio. Example: ratio 1.3, Lambda_0 =
            ' 0.4 and Lambda_Barre = 0.325 give 1.15.
            If Parametres_calcul.StrBMethod Then
                '''''''''''''' Strain Limit '''''''''''''''''''''''''
                Res.caract_fict(num_comb, 3) = Math.Min(1 + (E_Section / Pl_Load - 1) * (Lambda_0 - Lambda_Barre) / (Lambda_0 - 0.25), Math.Min(1.5, E_Section / Pl_Load))
            ElseIf Parametres_calcul.DefBMethod Then


                Dim Exponent As Double
                Dim Alpha_1 As Double
                Dim Lambda_Def As Double

                ' Exponent runs from 2.5 at Slenderness -1 to 3.5 at Slenderness 1.
                Exponent = 2.5 + ((1 + Slenderness) / 2) ^ 2


                ' Takes the smallest of the amplified yield strain, 15 yield strains, and e_0_over_t *
                ' rho_m.
                Lambda_Def = Math.Min(epsilon_u * (Lambda_0 / Lambda_Barre) ^ Exponent, epsilon_u * Math.Min(15, e_0_over_t * rho_m / epsilon_u))


                ' When Lambda_Barre is 0, the first term of Lambda_Def is Double Infinity, so Min
                ' takes the 15-yield-strain or e_0_over_t * rho_m limit.
                If Profile_choisi.Norme = 10219 Then
                    '''''' EN 10219
                    Alpha_1 = E_Section * (1 + k_2 / Profile_choisi.E * Pl_Load / E_Section * (Lambda_Def / epsilon_u - 1) - (1 - Pl_Load / E_Section) / (Lambda_Def / epsilon_u) ^ 2)

                Else
                    '''''' EC 3

                    If Lambda_Def > rho_d Then
                        ' Above rho_d the strain-hardening term with k_2 is added to the
                        ' elastic-plastic part.
                        Alpha_1 = E_Section * (1 - (1 - Pl_Load / E_Section) / (Lambda_Def / epsilon_u) ^ 2 + 0.1 * ((Lambda_Def - rho_d) / epsilon_u) ^ 2 * k_2 / Profile_choisi.E)
                    ElseIf Lambda_Def > epsilon_u Then
                        ' Between epsilon_u and rho_d only the elastic-plastic part is used. At or
                        ' below epsilon_u, Alpha_1 keeps its initial 0, so column 3 becomes 0.
                        Alpha_1 = E_Section * (1 - (1 - Pl_Load / E_Section) / (Lambda_Def / epsilon_u) ^ 2)
                    End If

                End If

                ' Alpha_1 is an absolute factor, so dividing by Pl_Load stores it relative to
                ' first yield.
                Res.caract_fict(num_comb, 3) = Alpha_1 / Pl_Load

            End If


        Else
            Dim Gamma_m As Double
            Dim lambda_def_barre As Double

            ' With Gamma_m = 0.3, lambda_def_barre is chosen so that the formula below gives
            ' exactly 1 at Lambda_Barre = Lambda_0. Example: Lambda_0 = 0.4 gives 0.4 ^ 0.3 =
            ' 0.760 and lambda_def_barre = 0.183.
            Gamma_m = 0.3
            lambda_def_barre = (1 - Lambda_0 ^ Gamma_m) * Lambda_0 ^ Gamma_m
            ' Continuing the example, Lambda_Barre = 1 gives 1 - 0.183 = 0.817, so the factor
            ' falls below 1 as slenderness grows.
            Res.caract_fict(num_comb, 3) = (1 - lambda_def_barre / Lambda_Barre ^ Gamma_m) / Lambda_Barre ^ Gamma_m


        End If


    End Sub

End Class
