' Runs the whole cross-section check when the calculation button is pressed: it validates the
' input, then visits 11 positions by 4 combinations. For each pair it writes an input file,
' launches an external solver and parses the output into Res.alpha_cri, Res.alpha_pla and
' Res.def_mod. Rectangular and square sections use the RHS solver pair and elliptic and circular
' sections use the EHS pair, each run inside its own working subfolder that every relative file
' name depends on. Both factors are also appended one per line to text files, which are read back
' side by side to build Alphas_critiques.txt and Res.max_comb. From these factors and the loads it
' derives slenderness and reduction factors, keeps the smallest resistance per combination and
' selects the governing combination and position before displaying results.
Imports System.IO
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler leaves early on failed validation or on a solver failure. In the solver-failure
    ''' paths the progress bar is closed first, and values already stored in Res for earlier pairs
    ''' stay in place.
    ''' </summary>
    Private Sub B_Calcul_Click(sender As Object, e As EventArgs) Handles B_Calcul.Click

        ' Hidden at the start so that a message from an earlier failed check does not stay over
        ' the form once the input passes.
        RTB_DomVal.Visible = False

        ' On invalid input the rich text box is enlarged over the form and the handler returns
        ' before Clear_results runs or any solver is launched.
        If domaine_validite() = False Then

            RTB_DomVal.Visible = True
            RTB_DomVal.Left = 3
            RTB_DomVal.Top = 36
            RTB_DomVal.Width = 684
            RTB_DomVal.Height = 363

            Exit Sub

        End If

        ' Preparation runs only after validation succeeds, and Remplissage_efforts is called
        ' before either branch reads Res.efforts to write solver input.
        Clear_results()
        Attribution_fy_fu()

        OpenProgressbar()


        ' Progress counter: each of the 11 positions adds 2 after the critical pass and 1 after
        ' the plastic pass, so both passes together reach 33.
        Dim pbarval As Integer = 0

        Remplissage_efforts()

        ' Only the values Rectangular, Square, Elliptic and Circular start solvers. Any other HS
        ' value skips to the final combination selection, which then works with whatever Res
        ' already holds.
        If Profile_choisi.HS = "Rectangular" Or Profile_choisi.HS = "Square" Then

            'Mise a jour du repertoire
            Environment.CurrentDirectory = Path_WorkRep & "\RHS_Critical_Local_Buckling"
            'Effacer l'ancien resultat (en ecrivant un nouveau fichier vierge)
            Try
                ' Opening with append set to False and closing at once truncates the file, so
                ' every run starts an empty list. Any exception is swallowed and the run
                ' continues.
                Using sw As New StreamWriter("Output_alpha_critique.txt", False, System.Text.Encoding.Default)
                End Using
            Catch ex As Exception
            End Try

            'Lecture des resultats dans Output.txt
            For i As Integer = 0 To 10
                ' Pairs are visited position-major, with i outer and j inner. Exactly one line is
                ' appended to Output_alpha_critique.txt per pair, so line i*4+j of that file
                ' belongs to pair (i, j) when the files are merged below.
                For j03 As Integer = 0 To 3
                    ' A pair with zero axial force and both moments zero has nothing to analyse,
                    ' so the Else branch records -1 for it instead of running the solver.
                    If Not (Res.efforts(i, j03, Position.AXIAL) = 0 And Res.efforts(i, j03, Position.MOMENT_Y) = 0 And Res.efforts(i, j03, Position.MOMENT_Z) = 0) Then

                        'Ecriture du adonnees dans Input.txt
                        Using swb As New StreamWriter("Input.txt", False, System.Text.Encoding.Default)
                            ' Commas are replaced by dots because the current culture may format
                            ' doubles with a decimal comma. Dimensions are divided by 1000, and
                            ' the mean radius is written as the sum of both radii over 2000; for
                            ' example, radii of 10 and 5 give 0.0075.
                            swb.WriteLine(Replace(Profile_choisi.Section.Hauteur / 1000, ",", ".", 1, -1, CompareMethod.Binary) & " " & Replace(Profile_choisi.Section.Largeur / 1000, ",", ".", 1, -1, CompareMethod.Binary) & " " & Replace(Profile_choisi.Section.Epaisseur / 1000, ",", ".", 1, -1, CompareMethod.Binary) & " " & Parametres_calcul.number_web_walls & " " & Parametres_calcul.number_flange_walls & " " & Replace((Profile_choisi.Section.Rayon_out + Profile_choisi.Section.Rayon_int) / 2000, ",", ".", 1, -1, CompareMethod.Binary) & " " & Parametres_calcul.number_corner_walls)
                            ' Area and both inertias are printed as the helper value followed by a
                            ' literal exponent suffix, so an area of 12.5 is written 12.5e-4 and
                            ' an inertia of 300 is written 300e-8.
                            swb.WriteLine(Replace(AireRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out), ",", ".", 1, -1, CompareMethod.Binary) & "e-4 " & Replace(Inertie_yyRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out), ",", ".", 1, -1, CompareMethod.Binary) & "e-8 " & Replace(Inertie_zzRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out), ",", ".", 1, -1, CompareMethod.Binary) & "e-8")
                            ' The Poisson ratio goes through the comma-to-dot replacement, while
                            ' the Young modulus is concatenated as it formats by default.
                            swb.WriteLine(Parametres_calcul.Young_modulus & " " & Replace(Parametres_calcul.Poisson_ratio, ",", ".", 1, -1, CompareMethod.Binary))
                            ' The three forces of the current pair are written dot-formatted on
                            ' one line, in the order axial, moment y, moment z.
                            swb.WriteLine(Replace(Res.efforts(i, j03, Position.AXIAL), ",", ".", 1, -1, CompareMethod.Binary) & " " & Replace(Res.efforts(i, j03, Position.MOMENT_Y), ",", ".", 1, -1, CompareMethod.Binary) & " " & Replace(Res.efforts(i, j03, Position.MOMENT_Z), ",", ".", 1, -1, CompareMethod.Binary))
                            ' The tolerance is dot-formatted like the other real values. The
                            ' iteration limit on the next line is written as it formats by
                            ' default.
                            swb.WriteLine("1 " & Replace(Parametres_calcul.halfwavelength_tolerance, ",", ".", 1, -1, CompareMethod.Binary))
                            swb.WriteLine(Parametres_calcul.numbermax_iterations)
                            swb.WriteLine("1")
                        End Using


                        'Execution du calcul
                        ShellWait("RHS_Critical_Local_Buckling.exe", "")

                        'Lecture du resultat
                        Dim alpha_crit As Double
                        ' Only the first three lines of Output.txt are parsed. The third line is
                        ' split on ';' and its first part on '=', so a line such as 'alpha = 3.2;
                        ' ...' leaves ' 3.2' in res6s(1).
                        Using sr As New StreamReader("Output.txt", System.Text.Encoding.Default)

                            Dim res1, res4, res5 As String
                            Dim res5s(), res6s() As String

                            res1 = sr.ReadLine
                            res4 = sr.ReadLine
                            res5 = sr.ReadLine
                            res5s = res5.Split(";")
                            res6s = res5s(0).Split("=")

                            ' The text inf means no critical factor was found. Every line of the
                            ' output is passed to Dialog1, the dialog is shown modally, and the
                            ' handler stops without processing the remaining pairs.
                            If res6s(1).Trim = "inf" Then

                                alpha_crit = -1

                                Dialog1.lignes_erreur.Add(res1)
                                Dialog1.lignes_erreur.Add(res4)
                                Dialog1.lignes_erreur.Add(res5)

                                While sr.EndOfStream = False
                                    Dialog1.lignes_erreur.Add(sr.ReadLine)
                                End While

                                Dialog1.ShowDialog()

                                CloseProgressbar()
                                Exit Sub

                            Else
                                If MyConst.SEPARATEURDECIMAL = "." Then
                                    alpha_crit = Convert.ToDouble(res6s(1).Trim)
                                Else
                                    alpha_crit = Convert.ToDouble(Replace(res6s(1).Trim, ".", ",", 1, -1, CompareMethod.Binary))
                                End If
                                ' The slenderness computation further down reads this stored value
                                ' back as Res.alpha_cri(i, j).
                                Res.alpha_cri(i, j03) = alpha_crit

                            End If

                        End Using

                        ' Appended only after parsing succeeds, so the text file keeps one line
                        ' per pair in loop order.
                        Using sw As New StreamWriter("Output_alpha_critique.txt", True, System.Text.Encoding.Default)
                            sw.WriteLine(alpha_crit)
                        End Using


                        ' Row number res2 of the CSV becomes the last index of Res.def_mod. Slots
                        ' 0 and 1 come from columns 0 and 1, and slots 2 and 3 from columns 2 and
                        ' 3.
                        Using sr As New StreamReader("Buckling_mode_plane.csv", System.Text.Encoding.Default)

                            Dim ligne_csv As String
                            Dim res2 As Integer

                            res2 = 0
                            While sr.EndOfStream = False

                                ligne_csv = sr.ReadLine
                                Dim res2s() As String = ligne_csv.Split(",")

                                If MyConst.SEPARATEURDECIMAL = "." Then

                                    Res.def_mod(i, j03, 0, res2) = CDbl(res2s(0).Trim)
                                    Res.def_mod(i, j03, 1, res2) = CDbl(res2s(1).Trim)

                                    ' When column 2 reads nan, slots 2 and 3 repeat columns 0 and
                                    ' 1, so the stored row holds no NaN from the file.
                                    If res2s(2).Trim = "nan" Then

                                        Res.def_mod(i, j03, 2, res2) = CDbl(res2s(0).Trim)
                                        Res.def_mod(i, j03, 3, res2) = CDbl(res2s(1).Trim)

                                    Else

                                        Res.def_mod(i, j03, 2, res2) = CDbl(res2s(2).Trim)
                                        Res.def_mod(i, j03, 3, res2) = CDbl(res2s(3).Trim)

                                    End If

                                Else

                                    ' On the comma-separator path each column is converted as
                                    ' above, after its dots are turned into commas so that CDbl
                                    ' accepts it.
                                    Res.def_mod(i, j03, 0, res2) = CDbl(Replace(res2s(0).Trim, ".", ",", 1, -1, CompareMethod.Binary))
                                    Res.def_mod(i, j03, 1, res2) = CDbl(Replace(res2s(1).Trim, ".", ",", 1, -1, CompareMethod.Binary))

                                    ' Replacing dots leaves the text 'nan' unchanged, so this test
                                    ' selects the same rows as the test on the dot-separator path.
                                    If Replace(res2s(2).Trim, ".", ",", 1, -1, CompareMethod.Binary) = "nan" Then

                                        Res.def_mod(i, j03, 2, res2) = CDbl(Replace(res2s(0).Trim, ".", ",", 1, -1, CompareMethod.Binary))
                                        Res.def_mod(i, j03, 3, res2) = CDbl(Replace(res2s(1).Trim, ".", ",", 1, -1, CompareMethod.Binary))

                                    Else

                                        Res.def_mod(i, j03, 2, res2) = CDbl(Replace(res2s(2).Trim, ".", ",", 1, -1, CompareMethod.Binary))
                                        Res.def_mod(i, j03, 3, res2) = CDbl(Replace(res2s(3).Trim, ".", ",", 1, -1, CompareMethod.Binary))

                                    End If

                                End If

                                ' The row counter restarts at 0 for every pair, so each pair's
                                ' rows start at index 0 of the last dimension.
                                res2 = res2 + 1
                            End While

                        End Using


                    Else

                        ' For an unloaded pair, -1 is written to both Res.alpha_cri and the text
                        ' file. The merge step tests for this value and gives the pair a ratio of
                        ' -1.
                        Res.alpha_cri(i, j03) = -1

                        Using swc As New StreamWriter("Output_alpha_critique.txt", True, System.Text.Encoding.Default)
                            swc.WriteLine(Res.alpha_cri(i, j03))
                        End Using


                    End If

                Next

                ' The critical pass adds 2 per position; for example, after position 4 the bar
                ' stands at 10.
                pbarval += 2
                UpdateProgressBar(pbarval)


            Next


            'Mise a jour du repertoire
            Environment.CurrentDirectory = Path_WorkRep & "\RHS_Plastic_Load_Parameter"
            'Effacer l'ancien resultat (en ecrivant un nouveau fichier vierge)
            Try
                ' The plastic output file is truncated the same way, now in the plastic solver's
                ' folder after the directory switch above.
                Using sw As New StreamWriter("Output_alpha_plastique.txt", False, System.Text.Encoding.Default)
                End Using
            Catch ex As Exception
            End Try

            'Lecture des resultats dans Output.txt
            For i As Integer = 0 To 10
                For j03 As Integer = 0 To 3

                    ' The skip rule is the same as in the critical loop, so the plastic file also
                    ' gets one line per pair in i*4+j order and lines up with the critical file.
                    If Not (Res.efforts(i, j03, Position.AXIAL) = 0 And Res.efforts(i, j03, Position.MOMENT_Y) = 0 And Res.efforts(i, j03, Position.MOMENT_Z) = 0) Then

                        'Ecriture du adonnees dans Input.txt
                        Using swb As New StreamWriter("Input.txt", False, System.Text.Encoding.Default)
                            ' The first line carries the same scaled dimensions and mean radius as
                            ' the buckling input, but without the wall counts.
                            swb.WriteLine(Replace(Profile_choisi.Section.Hauteur / 1000, ",", ".", 1, -1, CompareMethod.Binary) & " " & Replace(Profile_choisi.Section.Largeur / 1000, ",", ".", 1, -1, CompareMethod.Binary) & " " & Replace(Profile_choisi.Section.Epaisseur / 1000, ",", ".", 1, -1, CompareMethod.Binary) & " " & Replace((Profile_choisi.Section.Rayon_out + Profile_choisi.Section.Rayon_int) / 2000, ",", ".", 1, -1, CompareMethod.Binary))
                            swb.WriteLine(Parametres_calcul.numbfib_WaF & " " & Parametres_calcul.numbfib_WaW)
                            swb.WriteLine(Parametres_calcul.numbfib_FaF & " " & Parametres_calcul.numbfib_FaW)
                            swb.WriteLine(Parametres_calcul.numbfib_CaF & " " & Parametres_calcul.numbfib_CaW)
                            ' fy is multiplied by 1000 and, like the Young modulus, is
                            ' concatenated without the comma-to-dot replacement.
                            swb.WriteLine(Parametres_calcul.Young_modulus & " " & (Profile_choisi.fy * 1000))
                            swb.WriteLine(Replace(Res.efforts(i, j03, Position.AXIAL), ",", ".", 1, -1, CompareMethod.Binary) & " " & Replace(Res.efforts(i, j03, Position.MOMENT_Y), ",", ".", 1, -1, CompareMethod.Binary) & " " & Replace(Res.efforts(i, j03, Position.MOMENT_Z), ",", ".", 1, -1, CompareMethod.Binary))
                            ' Solver controls: maximum load steps, alpha, maximum iterations per
                            ' step and beta. Only the two real values are dot-formatted.
                            swb.WriteLine(Parametres_calcul.numbermax_loadsteps & " " & Replace(Parametres_calcul.alpha, ",", ".", 1, -1, CompareMethod.Binary) & " " & Parametres_calcul.numbermax_iterperstep & " " & Replace(Parametres_calcul.beta, ",", ".", 1, -1, CompareMethod.Binary))
                            swb.WriteLine("1")
                        End Using



                        'Execution du calcul
                        ShellWait("RHS_Plastic_Load_Parameter.exe", "")

                        'Lecture du resultat
                        Dim alpha_plast As Double
                        ' Only two lines are read. The second is split on ';' and then on '=', and
                        ' an empty text before '=' is treated as failure.
                        Using sr As New StreamReader("Output.txt", System.Text.Encoding.Default)

                            Dim res2, res4 As String
                            Dim res4s(), res5s() As String

                            res2 = sr.ReadLine
                            res4 = sr.ReadLine
                            res4s = res4.Split(";")
                            res5s = res4s(0).Split("=")

                            ' The failure path mirrors the buckling one: the lines already read
                            ' and the rest of the file go to Dialog1, the progress bar closes and
                            ' the handler returns.
                            If res5s(0) = "" Then

                                alpha_plast = -1

                                Dialog1.lignes_erreur.Add(res2)
                                Dialog1.lignes_erreur.Add(res4)

                                While sr.EndOfStream = False
                                    Dialog1.lignes_erreur.Add(sr.ReadLine)
                                End While

                                Dialog1.ShowDialog()

                                CloseProgressbar()
                                Exit Sub

                            Else
                                If MyConst.SEPARATEURDECIMAL = "." Then
                                    alpha_plast = Convert.ToDouble(res5s(1).Trim)
                                Else
                                    alpha_plast = Convert.ToDouble(Replace(res5s(1).Trim, ".", ",", 1, -1, CompareMethod.Binary))
                                End If
                                ' This value is used later as the numerator of the
                                ' plastic-to-elastic ratio in the reduction formulas.
                                Res.alpha_pla(i, j03) = alpha_plast

                            End If

                        End Using


                        ' One line per pair, in the same order as the critical file, so the merge
                        ' can read both files in step.
                        Using sw As New StreamWriter("Output_alpha_plastique.txt", True, System.Text.Encoding.Default)
                            sw.WriteLine(alpha_plast)
                        End Using


                    Else

                        ' Writing -1 for an unloaded pair keeps the plastic file aligned line for
                        ' line with the critical file.
                        Res.alpha_pla(i, j03) = -1

                        Using sw As New StreamWriter("Output_alpha_plastique.txt", True, System.Text.Encoding.Default)
                            sw.WriteLine(Res.alpha_pla(i, j03))
                        End Using


                    End If
                Next

                ' The plastic pass adds 1 per position, so after both passes the bar has advanced
                ' by 33.
                pbarval += 1
                UpdateProgressBar(pbarval)

            Next


            ' Merge step: both text files are read line by line in parallel to list every pair's
            ' factors and to find, per combination, the pair with the largest ratio.
            Dim res_list As New List(Of String)
            ' Index 0 holds the critical factor, index 1 the plastic factor and index 2 the ratio.
            ' All start at 0, so a combination whose ratios never rise above 0, for example one
            ' with only unloaded pairs, reports zeros.
            Dim Max_comb1(2) As Double : Max_comb1(2) = 0
            Dim Max_comb2(2) As Double : Max_comb2(2) = 0
            Dim Max_comb3(2) As Double : Max_comb3(2) = 0
            Dim Max_comb4(2) As Double : Max_comb4(2) = 0

            ' Absolute paths are used because the current directory now points at the plastic
            ' solver folder.
            Using sr1 As New StreamReader(Path_WorkRep & "\RHS_Critical_Local_Buckling\Output_alpha_critique.txt", System.Text.Encoding.Default)
                Using sr2 As New StreamReader(Path_WorkRep & "\RHS_Plastic_Load_Parameter\Output_alpha_plastique.txt", System.Text.Encoding.Default)

                    Dim res_lines(2) As String
                    Dim comb_curr As Integer
                    comb_curr = 0

                    ' 44 lines, which is 11 positions times 4 combinations, matching the line
                    ' count both loops wrote.
                    For k = 0 To 43

                        res_lines(0) = sr1.ReadLine
                        res_lines(1) = sr2.ReadLine
                        ' The ratio is sqrt(alpha_pla / alpha_crit), e.g. 4 / 16 gives 0.5. An
                        ' unloaded pair has -1 in both files and gets -1, so it never wins the
                        ' maximum.
                        res_lines(2) = If(Convert.ToDouble(res_lines(0)) = -1, -1, (Convert.ToDouble(res_lines(1)) / Convert.ToDouble(res_lines(0))) ^ 0.5)
                        ' Each record keeps the raw text of both factors and the ratio, separated
                        ' by semicolons.
                        res_list.Add(res_lines(0) & ";" & res_lines(1) & ";" & res_lines(2))

                        ' comb_curr cycles through 0, 1, 2, 3 and back, which is the inner j
                        ' order. Line k therefore belongs to combination k Mod 4, and each
                        ' Max_comb array only sees pairs of one combination.
                        If comb_curr = 0 Then

                            ' The strict comparison keeps the first position that reaches a given
                            ' maximum; a later tie does not replace it.
                            If Max_comb1(2) < CDbl(res_lines(2)) Then

                                Max_comb1(0) = CDbl(res_lines(0))
                                Max_comb1(1) = CDbl(res_lines(1))
                                Max_comb1(2) = CDbl(res_lines(2))

                            End If

                            comb_curr = 1

                        ElseIf comb_curr = 1 Then

                            If Max_comb2(2) < CDbl(res_lines(2)) Then

                                Max_comb2(0) = CDbl(res_lines(0))
                                Max_comb2(1) = CDbl(res_lines(1))
                                Max_comb2(2) = CDbl(res_lines(2))

                            End If

                            comb_curr = 2

                        ElseIf comb_curr = 2 Then

                            If Max_comb3(2) < CDbl(res_lines(2)) Then

                                Max_comb3(0) = CDbl(res_lines(0))
                                Max_comb3(1) = CDbl(res_lines(1))
                                Max_comb3(2) = CDbl(res_lines(2))

                            End If

                            comb_curr = 3

                        ElseIf comb_curr = 3 Then

                            If Max_comb4(2) < CDbl(res_lines(2)) Then

                                Max_comb4(0) = CDbl(res_lines(0))
                                Max_comb4(1) = CDbl(res_lines(1))
                                Max_comb4(2) = CDbl(res_lines(2))

                            End If

                            comb_curr = 0

                        End If

                    Next


                End Using
            End Using


            ' Opened without an encoding argument, so this StreamWriter uses its default UTF-8
            ' encoding, unlike the other files, and overwrites any existing file.
            Using sw As New StreamWriter(Path_WorkRep & "\Alphas_critiques.txt")

                For k = 0 To res_list.Count - 1

                    sw.WriteLine(res_list(k))

                Next

                ' Copied into Res.max_comb, with the combination as the first index and the factor
                ' kind (critical, plastic, ratio) as the second.
                For k = 0 To 2
                    Res.max_comb(0, k) = Max_comb1(k)
                    Res.max_comb(1, k) = Max_comb2(k)
                    Res.max_comb(2, k) = Max_comb3(k)
                    Res.max_comb(3, k) = Max_comb4(k)
                Next

                ' The vbCrLf plus WriteLine's own newline leave a blank line between the 44
                ' records and the four summary lines.
                sw.WriteLine(vbCrLf & "Max_comb1;" & Max_comb1(0) & ";" & Max_comb1(1) & ";" & Max_comb1(2))
                sw.WriteLine("Max_comb2;" & Max_comb2(0) & ";" & Max_comb2(1) & ";" & Max_comb2(2))
                sw.WriteLine("Max_comb3;" & Max_comb3(0) & ";" & Max_comb3(1) & ";" & Max_comb3(2))
                sw.WriteLine("Max_comb4;" & Max_comb4(0) & ";" & Max_comb4(1) & ";" & Max_comb4(2))


            End Using

            ' The bar closes only after the summary file is written; the derived factors below are
            ' computed without it.
            CloseProgressbar()


        ElseIf Profile_choisi.HS = "Elliptic" Or Profile_choisi.HS = "Circular" Then

            'Mise a jour du repertoire
            Environment.CurrentDirectory = Path_WorkRep & "\EHS_Critical_Local_Buckling"

            'Effacer l'ancien resultat (en ecrivant un nouveau fichier vierge)
            Try
                ' The EHS branch follows the same sequence of truncate, loop, append and merge,
                ' with its own solver folder and file names.
                Using sw As New StreamWriter("Output_alpha_critique.txt", False, System.Text.Encoding.Default)
                End Using
            Catch ex As Exception
            End Try


            'Lecture des resultats dans Output.txt
            For i As Integer = 0 To 10
                For j04 As Integer = 0 To 3

                    ' Unloaded pairs again get -1, so that Output_alpha_critique.txt keeps its 44
                    ' lines in pair order.
                    If Not (Res.efforts(i, j04, Position.AXIAL) = 0 And Res.efforts(i, j04, Position.MOMENT_Y) = 0 And Res.efforts(i, j04, Position.MOMENT_Z) = 0) Then


                        'Ecriture des donnees dans InputFile_LBA.txt
                        Using sw As New StreamWriter("InputFile_LBA.txt", False, System.Text.Encoding.Default)
                            ' Dimensions are written as half the mid-wall height and width over
                            ' 1000; for example, a height of 200 and a thickness of 10 give 0.095.
                            sw.WriteLine(Replace((Profile_choisi.Section.Hauteur - Profile_choisi.Section.Epaisseur) / 2000, ",", ".", 1, -1, CompareMethod.Binary) & " " & Replace((Profile_choisi.Section.Largeur - Profile_choisi.Section.Epaisseur) / 2000, ",", ".", 1, -1, CompareMethod.Binary) & " " & Replace(Profile_choisi.Section.Epaisseur / 1000, ",", ".", 1, -1, CompareMethod.Binary) & " " & Parametres_calcul.EHS_El_numbofwalls)
                            ' Area and inertias carry the same literal exponent suffixes as the
                            ' RHS input.
                            sw.WriteLine(Replace(AireEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur), ",", ".", 1, -1, CompareMethod.Binary) & "e-4 " & Replace(Inertie_yyEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur), ",", ".", 1, -1, CompareMethod.Binary) & "e-8 " & Replace(Inertie_zzEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur), ",", ".", 1, -1, CompareMethod.Binary) & "e-8")
                            sw.WriteLine(Parametres_calcul.Young_modulus & " " & Replace(Parametres_calcul.Poisson_ratio, ",", ".", 1, -1, CompareMethod.Binary))
                            ' The moment order differs from the RHS input: moment z comes second,
                            ' and moment y comes third with its sign flipped.
                            sw.WriteLine(Replace(Res.efforts(i, j04, Position.AXIAL), ",", ".", 1, -1, CompareMethod.Binary) & " " & Replace(Res.efforts(i, j04, Position.MOMENT_Z), ",", ".", 1, -1, CompareMethod.Binary) & " " & Replace(-(Res.efforts(i, j04, Position.MOMENT_Y)), ",", ".", 1, -1, CompareMethod.Binary))
                            sw.WriteLine(Parametres_calcul.EHS_EL_maxnumbsteps & " " & Replace(Parametres_calcul.EHS_EL_parameter, ",", ".", 1, -1, CompareMethod.Binary))
                            sw.WriteLine(Parametres_calcul.EHS_EL_export)
                        End Using


                        'Execution du calcul
                        ShellWait("EHS_ElasticBucklingHollowSectionMembers.exe", "")

                        'Lecture du resultat
                        Dim alpha_crit As Double
                        ' Counts the lines read after the sixth line until the matching mode is
                        ' found. The count then selects the mode-shape columns in the CSV below.
                        Dim modes_rad As Integer = 0
                        Using sr As New StreamReader("OutputFile_LBA.txt", System.Text.Encoding.Default)

                            Dim res2, res6 As String
                            Dim res12s(), res13s() As String

                            For k = 0 To 5
                                res2 = sr.ReadLine

                                If k = 0 Then  'Premiere ligne

                                    ' This exact first-line text marks a failed search. The whole
                                    ' output goes to Dialog1 and the handler stops.
                                    If res2 = "No local minimum was found:" Then
                                        Dialog1.lignes_erreur.Add(res2)
                                        While sr.EndOfStream = False
                                            Dialog1.lignes_erreur.Add(sr.ReadLine)
                                        End While
                                        Dialog1.ShowDialog()
                                        CloseProgressbar()
                                        Exit Sub
                                    End If

                                ElseIf k = 2 Then  'Troisieme ligne

                                    ' The third line is parsed like the RHS output: the value
                                    ' after '=' in the part before the first ';'.
                                    res12s = res2.Split(";")
                                    res13s = res12s(0).Split("=")

                                    ' Unlike the RHS path, an inf result is reported in a
                                    ' MessageBox that shows the raw line, instead of through
                                    ' Dialog1.
                                    If res13s(1).Trim = "inf" Then

                                        alpha_crit = -1
                                        MessageBox.Show("Erreur : " & res2)
                                        CloseProgressbar()
                                        Exit Sub

                                    Else
                                        If MyConst.SEPARATEURDECIMAL = "." Then
                                            alpha_crit = Convert.ToDouble(res13s(1).Trim)
                                        Else
                                            alpha_crit = Convert.ToDouble(Replace(res13s(1).Trim, ".", ",", 1, -1, CompareMethod.Binary))
                                        End If
                                        Res.alpha_cri(i, j04) = alpha_crit
                                    End If

                                ElseIf k = 5 Then

                                    ' After the sixth line, lines are read until one whose last
                                    ' value converts to exactly alpha_crit. modes_rad counts those
                                    ' lines, so a match on the third extra line gives 3.
                                    If Not (alpha_crit = -1) Then
                                        Dim res24 As Double
                                        res24 = 0
                                        While Not res24 = alpha_crit
                                            res6 = sr.ReadLine
                                            ' The line is trimmed and then split on single spaces.
                                            ' The last token is converted implicitly from String
                                            ' to Double before the comparison.
                                            Dim res6s() As String = res6.Trim.Split(" ")
                                            If MyConst.SEPARATEURDECIMAL = "." Then
                                                res24 = res6s.Last
                                            Else
                                                res24 = Replace(res6s.Last, ".", ",", 1, -1, CompareMethod.Binary)
                                            End If
                                            ' The counter is also incremented for the matching
                                            ' line, so a match on the first extra line gives
                                            ' modes_rad = 1.
                                            modes_rad = modes_rad + 1
                                        End While

                                    End If

                                End If

                            Next

                        End Using


                        ' Appended after parsing, keeping one line per pair in i*4+j order.
                        Using sw As New StreamWriter("Output_alpha_critique.txt", True, System.Text.Encoding.Default)
                            sw.WriteLine(alpha_crit)
                        End Using


                        ' Slots 0 and 1 come from columns 0 and 1, and slots 2 and 3 from the
                        ' column pair starting at 2*modes_rad; for example, modes_rad 2 reads
                        ' columns 4 and 5.
                        Using sr As New StreamReader("Buckling_mode_plane.csv", System.Text.Encoding.Default)

                            Dim ligne_csv As String
                            Dim res2 As Integer

                            res2 = 0
                            While sr.EndOfStream = False

                                ligne_csv = sr.ReadLine
                                Dim res2s() As String = ligne_csv.Split(",")

                                If MyConst.SEPARATEURDECIMAL = "." Then

                                    Res.def_mod(i, j04, 0, res2) = CDbl(res2s(0).Trim)
                                    Res.def_mod(i, j04, 1, res2) = CDbl(res2s(1).Trim)
                                    Res.def_mod(i, j04, 2, res2) = CDbl(res2s(2 * modes_rad).Trim)
                                    Res.def_mod(i, j04, 3, res2) = CDbl(res2s(2 * modes_rad + 1).Trim)

                                Else

                                    Res.def_mod(i, j04, 0, res2) = CDbl(Replace(res2s(0).Trim, ".", ",", 1, -1, CompareMethod.Binary))
                                    Res.def_mod(i, j04, 1, res2) = CDbl(Replace(res2s(1).Trim, ".", ",", 1, -1, CompareMethod.Binary))
                                    Res.def_mod(i, j04, 2, res2) = CDbl(Replace(res2s(2 * modes_rad).Trim, ".", ",", 1, -1, CompareMethod.Binary))
                                    Res.def_mod(i, j04, 3, res2) = CDbl(Replace(res2s(2 * modes_rad + 1).Trim, ".", ",", 1, -1, CompareMethod.Binary))

                                End If

                                ' The row counter restarts at 0 for every pair, as in the RHS
                                ' reader.
                                res2 = res2 + 1
                            End While

                        End Using


                    Else

                        ' The -1 marker lets the merge step recognise this pair as unloaded.
                        Res.alpha_cri(i, j04) = -1

                        Using sw As New StreamWriter("Output_alpha_critique.txt", True, System.Text.Encoding.Default)
                            sw.WriteLine(Res.alpha_cri(i, j04))
                        End Using

                    End If

                Next

                ' Weighted 2 per position, as in the RHS critical pass.
                pbarval += 2
                UpdateProgressBar(pbarval)


            Next







            'Mise a jour du repertoire
            Environment.CurrentDirectory = Path_WorkRep & "\EHS_Plastic_Load_Parameter"

            'Effacer l'ancien resultat (en ecrivant un nouveau fichier vierge)
            Try
                ' Switching folders here leaves the critical output file behind, which is why the
                ' merge step reopens it by full path.
                Using sw As New StreamWriter("Output_alpha_plastique.txt", False, System.Text.Encoding.Default)
                End Using
            Catch ex As Exception
            End Try


            'Lecture des resultats dans Output.txt
            For i As Integer = 0 To 10
                For j04 As Integer = 0 To 3

                    If Not (Res.efforts(i, j04, Position.AXIAL) = 0 And Res.efforts(i, j04, Position.MOMENT_Y) = 0 And Res.efforts(i, j04, Position.MOMENT_Z) = 0) Then

                        'Ecriture du adonnees dans InputFile_PLP.txt
                        Using sw As New StreamWriter("InputFile_PLP.txt", False, System.Text.Encoding.Default)
                            ' Same half mid-wall dimensions as the buckling input, followed by the
                            ' wall and fibre counts.
                            sw.WriteLine(Replace((Profile_choisi.Section.Hauteur - Profile_choisi.Section.Epaisseur) / 2000, ",", ".", 1, -1, CompareMethod.Binary) & " " & Replace((Profile_choisi.Section.Largeur - Profile_choisi.Section.Epaisseur) / 2000, ",", ".", 1, -1, CompareMethod.Binary) & " " & Replace(Profile_choisi.Section.Epaisseur / 1000, ",", ".", 1, -1, CompareMethod.Binary) & " " & Parametres_calcul.EHS_Pl_numbofwalls & " " & Parametres_calcul.EHS_Pl_numboffibers)
                            sw.WriteLine(Parametres_calcul.Young_modulus & " " & (Profile_choisi.fy * 1000))
                            ' Same force order and sign change as the buckling input: axial,
                            ' moment z, then minus moment y.
                            sw.WriteLine(Replace(Res.efforts(i, j04, Position.AXIAL), ",", ".", 1, -1, CompareMethod.Binary) & " " & Replace(Res.efforts(i, j04, Position.MOMENT_Z), ",", ".", 1, -1, CompareMethod.Binary) & " " & Replace(-(Res.efforts(i, j04, Position.MOMENT_Y)), ",", ".", 1, -1, CompareMethod.Binary))
                            sw.WriteLine(Parametres_calcul.EHS_Pl_maxnumbloadsteps & " " & Replace(Parametres_calcul.EHS_Pl_alpha, ",", ".", 1, -1, CompareMethod.Binary) & " " & Parametres_calcul.EHS_Pl_maxnumbitersteps & " " & Replace(Parametres_calcul.EHS_Pl_beta, ",", ".", 1, -1, CompareMethod.Binary))
                            sw.WriteLine(Parametres_calcul.EHS_Pl_export)
                        End Using


                        'Execution du calcul
                        ShellWait("EHS_Plastic_Load_Parameter.exe", "")

                        'Lecture du resultat
                        Dim alpha_plast As Double
                        ' Only the first two lines are read: the first is checked for the failure
                        ' text and the second holds the factor.
                        Using sr As New StreamReader("OutputFile_PLP.txt", System.Text.Encoding.Default)

                            Dim res2 As String
                            Dim res9s(), res10s() As String
                            Dim i1 As Integer

                            For i1 = 0 To 1
                                res2 = sr.ReadLine

                                If i1 = 0 Then  'Premiere ligne

                                    ' A failed search is shown through Dialog1 with the rest of
                                    ' the file, and the handler stops.
                                    If res2 = "No local minimum was found:" Then

                                        Dialog1.lignes_erreur.Add(res2)
                                        While sr.EndOfStream = False
                                            Dialog1.lignes_erreur.Add(sr.ReadLine)
                                        End While
                                        Dialog1.ShowDialog()
                                        CloseProgressbar()
                                        Exit Sub

                                    End If

                                ElseIf i1 = 1 Then  'Deuxieme ligne

                                    res9s = res2.Split(";")
                                    res10s = res9s(0).Split("=")

                                    ' An empty text before '=' on the second line is treated as
                                    ' failure and reported in a MessageBox showing that line.
                                    If res10s(0) = "" Then

                                        alpha_plast = -1
                                        MessageBox.Show("Erreur : " & res2)
                                        CloseProgressbar()
                                        Exit Sub

                                    Else
                                        If MyConst.SEPARATEURDECIMAL = "." Then
                                            alpha_plast = Convert.ToDouble(res10s(1).Trim)
                                        Else
                                            alpha_plast = Convert.ToDouble(Replace(res10s(1).Trim, ".", ",", 1, -1, CompareMethod.Binary))
                                        End If
                                        ' Stored for the reduction formulas below, which read
                                        ' Res.alpha_pla(i, j).
                                        Res.alpha_pla(i, j04) = alpha_plast

                                    End If

                                End If

                            Next

                        End Using


                        ' One line per loaded pair, in step with the critical file of this branch.
                        Using sw As New StreamWriter("Output_alpha_plastique.txt", True, System.Text.Encoding.Default)
                            sw.WriteLine(alpha_plast)
                        End Using


                    Else

                        ' The -1 marker keeps the plastic file aligned with the critical file.
                        Res.alpha_pla(i, j04) = -1

                        Using sw As New StreamWriter("Output_alpha_plastique.txt", True, System.Text.Encoding.Default)
                            sw.WriteLine(Res.alpha_pla(i, j04))
                        End Using


                    End If

                Next

                ' Weighted 1 per position, completing the 33 steps.
                pbarval += 1
                UpdateProgressBar(pbarval)


            Next





            ' Same merge as for RHS sections, but reading the EHS output files by full path.
            Dim res_list As New List(Of String)
            Dim Max_comb1(2) As Double : Max_comb1(2) = 0
            Dim Max_comb2(2) As Double : Max_comb2(2) = 0
            Dim Max_comb3(2) As Double : Max_comb3(2) = 0
            Dim Max_comb4(2) As Double : Max_comb4(2) = 0

            Using sr1 As New StreamReader(Path_WorkRep & "\EHS_Critical_Local_Buckling\Output_alpha_critique.txt", System.Text.Encoding.Default)
                Using sr2 As New StreamReader(Path_WorkRep & "\EHS_Plastic_Load_Parameter\Output_alpha_plastique.txt", System.Text.Encoding.Default)

                    Dim res_lines(2) As String
                    Dim comb_curr As Integer
                    comb_curr = 0

                    ' Line k belongs to combination k Mod 4, because both loops wrote their lines
                    ' position-major.
                    For k = 0 To 43

                        res_lines(0) = sr1.ReadLine
                        res_lines(1) = sr2.ReadLine
                        ' The ratio and the -1 rule are the same as in the RHS merge, so unloaded
                        ' pairs again never win a maximum.
                        res_lines(2) = If(Convert.ToDouble(res_lines(0)) = -1, -1, (Convert.ToDouble(res_lines(1)) / Convert.ToDouble(res_lines(0))) ^ 0.5)
                        res_list.Add(res_lines(0) & ";" & res_lines(1) & ";" & res_lines(2))

                        If comb_curr = 0 Then

                            If Max_comb1(2) < CDbl(res_lines(2)) Then

                                Max_comb1(0) = CDbl(res_lines(0))
                                Max_comb1(1) = CDbl(res_lines(1))
                                Max_comb1(2) = CDbl(res_lines(2))

                            End If

                            comb_curr = 1

                        ElseIf comb_curr = 1 Then

                            If Max_comb2(2) < CDbl(res_lines(2)) Then

                                Max_comb2(0) = CDbl(res_lines(0))
                                Max_comb2(1) = CDbl(res_lines(1))
                                Max_comb2(2) = CDbl(res_lines(2))

                            End If

                            comb_curr = 2

                        ElseIf comb_curr = 2 Then

                            If Max_comb3(2) < CDbl(res_lines(2)) Then

                                Max_comb3(0) = CDbl(res_lines(0))
                                Max_comb3(1) = CDbl(res_lines(1))
                                Max_comb3(2) = CDbl(res_lines(2))

                            End If

                            comb_curr = 3

                        ElseIf comb_curr = 3 Then

                            If Max_comb4(2) < CDbl(res_lines(2)) Then

                                Max_comb4(0) = CDbl(res_lines(0))
                                Max_comb4(1) = CDbl(res_lines(1))
                                Max_comb4(2) = CDbl(res_lines(2))

                            End If

                            comb_curr = 0

                        End If

                    Next


                End Using
            End Using


            ' Overwrites the same summary file the RHS branch uses, in the same layout.
            Using sw As New StreamWriter(Path_WorkRep & "\Alphas_critiques.txt")

                For k = 0 To res_list.Count - 1

                    sw.WriteLine(res_list(k))

                Next

                For k = 0 To 2
                    Res.max_comb(0, k) = Max_comb1(k)
                    Res.max_comb(1, k) = Max_comb2(k)
                    Res.max_comb(2, k) = Max_comb3(k)
                    Res.max_comb(3, k) = Max_comb4(k)
                Next

                sw.WriteLine(vbCrLf & "Max_comb1;" & Max_comb1(0) & ";" & Max_comb1(1) & ";" & Max_comb1(2))
                sw.WriteLine("Max_comb2;" & Max_comb2(0) & ";" & Max_comb2(1) & ";" & Max_comb2(2))
                sw.WriteLine("Max_comb3;" & Max_comb3(0) & ";" & Max_comb3(1) & ";" & Max_comb3(2))
                sw.WriteLine("Max_comb4;" & Max_comb4(0) & ";" & Max_comb4(1) & ";" & Max_comb4(2))


            End Using

            ' Closed once the EHS summary is written; the derived factors below run without the
            ' bar.
            CloseProgressbar()

        End If

        ' Runs for both section families. From here on results are derived from the Res arrays
        ' rather than from files.
        Onglet_res_mode_degage()

        ' For each combination, the position with the lowest resistance found so far. An entry
        ' stays 0 if no position beats the initial seed.
        Dim comb_def(3) As Integer

        ' Half mid-wall width and height, unscaled. They serve as the y and z fibre distances in
        ' the stress sums below.
        Dim lY As Double = (Profile_choisi.Section.Largeur - Profile_choisi.Section.Epaisseur) / 2
        Dim lZ As Double = (Profile_choisi.Section.Hauteur - Profile_choisi.Section.Epaisseur) / 2

        If Profile_choisi.HS = "Rectangular" Or Profile_choisi.HS = "Square" Then

            ' Section properties are computed once and reused for every pair in the loop.
            Dim coeff_aire As Double = AireRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out)
            Dim coeff_inertie_yy As Double = Inertie_yyRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out)
            Dim coeff_inertie_zz As Double = Inertie_zzRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out)

            For j = 0 To 3
                ' Every combination's minimum is seeded with four times the elastic factor of pair
                ' (0, 0), so any pair whose KhiL*alpha_ela falls below that seed replaces it.
                Res.RHS_KhiLRel_min(j) = 4 * ((Profile_choisi.fy * 1000) / (Abs(Res.efforts(0, 0, Position.AXIAL) / coeff_aire) * 10000 + (Abs(Res.efforts(0, 0, Position.MOMENT_Y) * lZ / coeff_inertie_yy) + Abs(Res.efforts(0, 0, Position.MOMENT_Z) * lY / coeff_inertie_zz)) * 100000))
            Next


            For i = 0 To 10

                For j = 0 To 3

                    ' Elastic factor: fy*1000 divided by the combined stress. All three terms are
                    ' added as absolute values, so the denominator is the largest stress magnitude
                    ' at the corner distances lZ and lY.
                    Res.alpha_ela(i, j) = (Profile_choisi.fy * 1000) / (Abs(Res.efforts(i, j, Position.AXIAL) / coeff_aire) * 10000 + (Abs(Res.efforts(i, j, Position.MOMENT_Y) * lZ / coeff_inertie_yy) + Abs(Res.efforts(i, j, Position.MOMENT_Z) * lY / coeff_inertie_zz)) * 100000)

                    ' Local slenderness is sqrt(alpha_ela / alpha_cri); for example, 4 and 16 give
                    ' 0.5.
                    Res.RHS_lambdaL(i, j) = (Res.alpha_ela(i, j) / Res.alpha_cri(i, j)) ^ 0.5

                    Dim fx As Double = Res.efforts(i, j, Position.AXIAL), My As Double = Res.efforts(i, j, Position.MOMENT_Y), Mz As Double = Res.efforts(i, j, Position.MOMENT_Z)

                    ' Signed stresses for the four moment-sign pairs (+My,+Mz), (-My,+Mz),
                    ' (-My,-Mz), (+My,-Mz). Cyclically adjacent entries differ in exactly one
                    ' moment sign.
                    Dim level_set_vect As New List(Of Double)
                    level_set_vect.Add(fx / coeff_aire * 10000 + (My * lZ / coeff_inertie_yy + Mz * lY / coeff_inertie_zz) * 100000)
                    level_set_vect.Add(fx / coeff_aire * 10000 + (-My * lZ / coeff_inertie_yy + Mz * lY / coeff_inertie_zz) * 100000)
                    level_set_vect.Add(fx / coeff_aire * 10000 - (My * lZ / coeff_inertie_yy + Mz * lY / coeff_inertie_zz) * 100000)
                    level_set_vect.Add(fx / coeff_aire * 10000 + (My * lZ / coeff_inertie_yy - Mz * lY / coeff_inertie_zz) * 100000)

                    Dim Psi_local(3) As Double
                    ' Each adjacent pair gets the ratio of its smaller to its larger stress; for
                    ' example, 100 and 50 give 0.5, and 100 and -50 give -0.5. When neither stress
                    ' is positive, the pair gets -1e12, which is never chosen while any real ratio
                    ' exists.
                    If level_set_vect(0) > 0 Or level_set_vect(1) > 0 Then
                        Psi_local(0) = Math.Min(level_set_vect(0), level_set_vect(1)) / Math.Max(level_set_vect(0), level_set_vect(1))
                    Else
                        Psi_local(0) = -1000000000000
                    End If
                    If level_set_vect(1) > 0 Or level_set_vect(2) > 0 Then
                        Psi_local(1) = Math.Min(level_set_vect(1), level_set_vect(2)) / Math.Max(level_set_vect(1), level_set_vect(2))
                    Else
                        Psi_local(1) = -1000000000000
                    End If
                    If level_set_vect(2) > 0 Or level_set_vect(3) > 0 Then
                        Psi_local(2) = Math.Min(level_set_vect(2), level_set_vect(3)) / Math.Max(level_set_vect(2), level_set_vect(3))
                    Else
                        Psi_local(2) = -1000000000000
                    End If
                    If level_set_vect(3) > 0 Or level_set_vect(0) > 0 Then
                        Psi_local(3) = Math.Min(level_set_vect(3), level_set_vect(0)) / Math.Max(level_set_vect(3), level_set_vect(0))
                    Else
                        Psi_local(3) = -1000000000000
                    End If


                    ' Psi is the largest of the four ratios. Because it starts from the same
                    ' sentinel, location_max stays 0 if all four ratios are sentinels.
                    Dim Psi As Double = -1000000000000

                    Dim location_max As Integer
                    For k = 0 To 3
                        If Psi_local(k) > Psi Then
                            Psi = Psi_local(k)
                            location_max = k
                        End If
                    Next

                    Dim Psi_opp As Double = -1000000000000

                    ' Psi_opp is the larger ratio of the two pairs cyclically next to the chosen
                    ' one; for example, location 0 compares pairs 1 and 3.
                    Select Case location_max

                        Case 0

                            If Psi_local(1) > Psi_opp Then
                                Psi_opp = Psi_local(1)
                            End If
                            If Psi_local(3) > Psi_opp Then
                                Psi_opp = Psi_local(3)
                            End If

                        Case 1

                            If Psi_local(2) > Psi_opp Then
                                Psi_opp = Psi_local(2)
                            End If
                            If Psi_local(0) > Psi_opp Then
                                Psi_opp = Psi_local(0)
                            End If

                        Case 2

                            If Psi_local(3) > Psi_opp Then
                                Psi_opp = Psi_local(3)
                            End If
                            If Psi_local(1) > Psi_opp Then
                                Psi_opp = Psi_local(1)
                            End If

                        Case 3

                            If Psi_local(0) > Psi_opp Then
                                Psi_opp = Psi_local(0)
                            End If
                            If Psi_local(2) > Psi_opp Then
                                Psi_opp = Psi_local(2)
                            End If

                    End Select


                    ' For Psi 0.5 and Psi_opp 0.2 under the other norm, beta = 0.204 * 0.5 * 1.5 =
                    ' 0.153.
                    Dim beta As Double
                    If Profile_choisi.Norme = 10219 Then
                        beta = (0.225 + 0.025 * Psi_opp) * 0.5 * (1 + Psi)
                    Else
                        beta = (0.2 + 0.02 * Psi_opp) * 0.5 * (1 + Psi)
                    End If


                    ' Continuing that example: lambda0 = 0.5 + sqrt(0.097), about 0.811.
                    Res.RHS_lambda0(i, j) = 0.5 + (0.25 - beta) ^ 0.5

                    ' Stocky range: KhiL falls linearly from beta_L at slenderness 0.3 to 1 at
                    ' lambda0, capped at beta_L. For example, beta_L 1.2, lambda0 0.8 and lambdaL
                    ' 0.55 give 1 + 0.2 * 0.25 / 0.5 = 1.1.
                    If Res.RHS_lambdaL(i, j) <= Res.RHS_lambda0(i, j) Then

                        ' beta_L is the plastic-to-elastic factor ratio, limited to 1.5.
                        Dim beta_L As Double = Math.Min(Res.alpha_pla(i, j) / Res.alpha_ela(i, j), 1.5)
                        Res.RHS_KhiL(i, j) = Math.Min(1 + (beta_L - 1) * (Res.RHS_lambda0(i, j) - Res.RHS_lambdaL(i, j)) / (Res.RHS_lambda0(i, j) - 0.3), beta_L)

                    Else

                        ' Slender range: KhiL = (1 - beta / lambdaL) / lambdaL; for example, beta
                        ' 0.153 and lambdaL 1 give 0.847.
                        Res.RHS_KhiL(i, j) = (1 - beta / Res.RHS_lambdaL(i, j)) / Res.RHS_lambdaL(i, j)

                    End If


                    ' The pair's resistance is KhiL*alpha_ela. The smallest value per combination
                    ' and its position are kept for the final selection.
                    If Res.RHS_KhiL(i, j) * Res.alpha_ela(i, j) < Res.RHS_KhiLRel_min(j) Then

                        Res.RHS_KhiLRel_min(j) = Res.RHS_KhiL(i, j) * Res.alpha_ela(i, j)
                        comb_def(j) = i

                    End If


                Next

            Next


        ElseIf Profile_choisi.HS = "Elliptic" Or Profile_choisi.HS = "Circular" Then

            ' EHS section properties plus the elastic section moduli, from which the ultimate
            ' axial force and moments are built below.
            Dim coeff_aire As Double = AireEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur)
            Dim coeff_inertie_yy As Double = Inertie_yyEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur)
            Dim coeff_inertie_zz As Double = Inertie_zzEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur)
            Dim mod_flex_el_yy As Double = Module_flexion_el_yyEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur)
            Dim mod_flex_el_zz As Double = Module_flexion_el_zzEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur)


            ' The ultimate values are fy*area/10 and fy*modulus*0.001; they normalise the loads in
            ' the stress-gradient parameter.
            Dim N_ult As Double = coeff_aire * Profile_choisi.fy / 10
            Dim My_ult As Double = Profile_choisi.fy * mod_flex_el_yy * 0.001
            Dim Mz_ult As Double = Profile_choisi.fy * mod_flex_el_zz * 0.001


            For j = 0 To 3
                ' Same seed as in the RHS branch: four times the elastic factor of pair (0, 0),
                ' computed at the distances lY and lZ.
                Res.RHS_KhiLRel_min(j) = 4 * ((Profile_choisi.fy * 1000) / (Abs(Res.efforts(0, 0, Position.AXIAL) / coeff_aire) * 10000 + (Abs(Res.efforts(0, 0, Position.MOMENT_Y) * lZ / coeff_inertie_yy) + Abs(Res.efforts(0, 0, Position.MOMENT_Z) * lY / coeff_inertie_zz)) * 100000))
            Next


            For i = 0 To 10

                For j = 0 To 3

                    Dim N As Double = Res.efforts(i, j, Position.AXIAL)
                    Dim My As Double = Res.efforts(i, j, Position.MOMENT_Y)
                    Dim Mz As Double = Res.efforts(i, j, Position.MOMENT_Z)

                    ' The extreme fibre is found by sampling 31 points on a quarter ellipse with
                    ' semi-axes lY and lZ, at angles from 0 to pi/2 in steps of pi/60. A quarter
                    ' is enough because the absolute values make the stress symmetric in the signs
                    ' of y and z.
                    Dim nbre_pts_test = 30
                    Dim pts_test(nbre_pts_test, 2) As Double
                    Dim alpha_ = 1.570796326795 / nbre_pts_test
                    Dim fy_max As Double = 0

                    For k = 0 To nbre_pts_test
                        pts_test(k, 0) = lY * Cos(k * alpha_)
                        pts_test(k, 1) = lZ * Sin(k * alpha_)
                        Dim fy_curr As Double = Abs(N / coeff_aire) * 10000 + (Abs(My * pts_test(k, 1) / coeff_inertie_yy) + Abs(Mz * pts_test(k, 0) / coeff_inertie_zz)) * 100000
                        fy_max = Math.Max(fy_max, fy_curr)
                    Next

                    ' alpha_ela uses the largest sampled stress instead of the single corner
                    ' stress used for RHS sections.
                    Res.alpha_ela(i, j) = (Profile_choisi.fy * 1000) / fy_max

                    Res.RHS_lambdaL(i, j) = (Res.alpha_ela(i, j) / Res.alpha_cri(i, j)) ^ 0.5


                    ' Stress-gradient parameter from the utilisation ratios: pure compression
                    ' gives 1 and pure moment y gives -1. For example, N/N_ult 0.5 and My/My_ult
                    ' 0.5 give 0.
                    Dim beta_ As Double = (N / N_ult - My / My_ult - Mz / Mz_ult) / (N / N_ult + My / My_ult + Mz / Mz_ult)


                    ' As beta_ goes from -1 to 1, lambda0 falls from 0.43 to 0.36; for beta_ 0 it
                    ' is 0.43 - 0.07 * 0.25 = 0.4125.
                    Res.RHS_lambda0(i, j) = 0.43 - 0.07 * ((1 + beta_) / 2) ^ 2


                    ' Yield strain, used as the unit for every strain ratio below.
                    Dim Eps_y As Double = Profile_choisi.fy / Profile_choisi.E

                    Dim beta_u As Double, zeta As Double, eta As Double, Eps_u As Double, c_ As Double

                    ' Norme 10219 fixes beta_u and c_. Otherwise both follow from zeta and Eps_u;
                    ' for example, fy/fu 0.8 gives zeta 0.12, Eps_u 0.025, beta_u about 0.406 and
                    ' c_ 0.525.
                    If Profile_choisi.Norme = 10219 Then

                        beta_u = 0.4
                        c_ = 0.45
                        zeta = 0.6 * (1 - Profile_choisi.fy / Profile_choisi.fu)
                        eta = (Profile_choisi.fu - Profile_choisi.fy) / (c_ * zeta - Eps_y)

                    Else

                        ' zeta has a floor of 0.06, and Eps_u is clamped between 0.015 and 0.03.
                        zeta = Math.Max(0.06, 0.6 * (1 - Profile_choisi.fy / Profile_choisi.fu))
                        Eps_u = Math.Min(0.03, Math.Max(0.015, 0.1 * Profile_choisi.fy / Profile_choisi.fu - 0.055))
                        beta_u = (Eps_u + 0.25 * (zeta - Eps_u)) / zeta
                        c_ = (Eps_u + 0.4 * (zeta - Eps_u)) / zeta
                        eta = (Profile_choisi.fu - Profile_choisi.fy) / (c_ * zeta - Eps_u)

                    End If


                    Dim Eps_LR As Double
                    Dim Khi_L As Double

                    If Res.RHS_lambdaL(i, j) <= Res.RHS_lambda0(i, j) Then

                        ' StrBMethod is tested first, so it takes precedence when both method
                        ' flags are set.
                        If Parametres_calcul.StrBMethod Then

                            ' Same linear interpolation as for RHS sections, but anchored at
                            ' slenderness 0.25 and capped at min(1.5, alpha_pla/alpha_ela).
                            Res.RHS_KhiL(i, j) = Math.Min(1 + (Res.alpha_pla(i, j) / Res.alpha_ela(i, j) - 1) * (Res.RHS_lambda0(i, j) - Res.RHS_lambdaL(i, j)) / (Res.RHS_lambda0(i, j) - 0.25), Math.Min(1.5, Res.alpha_pla(i, j) / Res.alpha_ela(i, j)))

                            ' Khi_L holds the resistance KhiL*alpha_ela, which is compared with
                            ' the combination minimum below.
                            Khi_L = Res.RHS_KhiL(i, j) * Res.alpha_ela(i, j)

                        ElseIf Parametres_calcul.DefBMethod Then

                            Dim beta As Double, Eps_LR_lim As Double
                            ' The exponent grows from 2.5 at beta_ -1 to 3.5 at beta_ 1.
                            beta = 2.5 + ((1 + beta_) / 2) ^ 2
                            ' Since lambdaL is at most lambda0 in this branch, the first term is
                            ' at least Eps_y. The second term caps the strain at 15*Eps_y or
                            ' beta_u*zeta, whichever is lower.
                            Eps_LR_lim = Math.Min(Eps_y * (Res.RHS_lambda0(i, j) / Res.RHS_lambdaL(i, j)) ^ beta, Eps_y * Math.Min(15, beta_u * zeta / Eps_y))

                            If Profile_choisi.Norme = 10219 Then

                                ' Plastic factor times a hardening term (eta/E times the excess
                                ' strain ratio), less the elastic shortfall divided by the square
                                ' of the strain ratio.
                                Khi_L = Res.alpha_pla(i, j) * (1 + eta / Profile_choisi.E * (Res.alpha_ela(i, j) / Res.alpha_pla(i, j)) * (Eps_LR_lim / Eps_y - 1) - (1 - Res.alpha_ela(i, j) / Res.alpha_pla(i, j)) / (Eps_LR_lim / Eps_y) ^ 2)

                            Else

                                ' Above Eps_u a quadratic hardening term is added. Between Eps_y
                                ' and Eps_u only the elastic shortfall term applies.
                                If Eps_LR_lim > Eps_u Then

                                    Khi_L = Res.alpha_pla(i, j) * (1 - (1 - Res.alpha_ela(i, j) / Res.alpha_pla(i, j)) / (Eps_LR_lim / Eps_y) ^ 2 + 0.1 * ((Eps_LR_lim - Eps_u) / Eps_y) ^ 2 * eta / Profile_choisi.E)

                                ElseIf Eps_LR_lim > Eps_y Then

                                    Khi_L = Res.alpha_pla(i, j) * (1 - (1 - Res.alpha_ela(i, j) / Res.alpha_pla(i, j)) / (Eps_LR_lim / Eps_y) ^ 2)

                                End If

                            End If

                            ' Dividing by alpha_ela turns the resistance back into a reduction
                            ' factor.
                            Res.RHS_KhiL(i, j) = Khi_L / Res.alpha_ela(i, j)

                        End If


                    Else

                        ' With exponent 0.3, Khi_L_alpha makes KhiL exactly 1 at lambdaL =
                        ' lambda0: with a = lambda0^0.3 the formula gives (1 - (1 - a)) / a = 1.
                        Dim alpha_LR As Double = 0.3
                        Dim Khi_L_alpha As Double = (1 - Res.RHS_lambda0(i, j) ^ alpha_LR) * Res.RHS_lambda0(i, j) ^ alpha_LR
                        Eps_LR = Eps_y * (1 - Khi_L_alpha / Res.RHS_lambdaL(i, j) ^ alpha_LR) / Res.RHS_lambdaL(i, j) ^ alpha_LR
                        ' Eps_LR already carries Eps_y as a factor, so this ratio cancels it.
                        Res.RHS_KhiL(i, j) = Eps_LR / Eps_y
                        Khi_L = Res.alpha_ela(i, j) * Res.RHS_KhiL(i, j)

                    End If


                    ' Minimum tracking is the same as in the RHS branch: the resistance and its
                    ' position replace the stored minimum only when strictly lower.
                    If Khi_L < Res.RHS_KhiLRel_min(j) Then

                        Res.RHS_KhiLRel_min(j) = Khi_L
                        comb_def(j) = i

                    End If

                Next

            Next


            ' Called once per combination, after all positions are processed, and only for
            ' elliptic and circular sections.
            For p04 = 0 To 3
                caracteristiques_fictives(p04)
            Next

        End If

        ' The governing combination has the smallest per-combination minimum. The strict
        ' comparison keeps the lower index on ties.
        Res.RHS_KhiLRel_min_prep = Res.RHS_KhiLRel_min(0)
        Dim comb_opt As Integer = 0
        For j1 = 1 To 3
            If Res.RHS_KhiLRel_min(j1) < Res.RHS_KhiLRel_min_prep Then
                Res.RHS_KhiLRel_min_prep = Res.RHS_KhiLRel_min(j1)
                comb_opt = j1
            End If
        Next
        ' The combo boxes and Res.comb_def/pos_def are set to the governing combination and its
        ' worst position before results are shown.
        CB_Combination.SelectedIndex = comb_opt
        Res.comb_def = comb_opt
        CB_Position.SelectedIndex = comb_def(comb_opt)
        Res.pos_def = comb_def(comb_opt)

        Affichage_resultats()

        ' Q1 counts as unloaded only when its axial text compares equal to 0 and none of its six
        ' load boxes is checked.
        If TB_Q1AxialEffort.Text = 0 And CB_Q1yyDisLoad.Checked = False And CB_Q1yyPointLoad.Checked = False And CB_Q1yyEndMoments.Checked = False And _
                        CB_Q1zzDisLoad.Checked = False And CB_Q1zzPointLoad.Checked = False And CB_Q1zzEndMoments.Checked = False Then
            Chargement.Q1_unloaded = True
        Else
            Chargement.Q1_unloaded = False
        End If

        ' Q2 uses the same rule, applied to its own axial text and six load boxes.
        If TB_Q2AxialEffort.Text = 0 And CB_Q2yyDisLoad.Checked = False And CB_Q2yyPointLoad.Checked = False And CB_Q2yyEndMoments.Checked = False And _
                        CB_Q2zzDisLoad.Checked = False And CB_Q2zzPointLoad.Checked = False And CB_Q2zzEndMoments.Checked = False Then
            Chargement.Q2_unloaded = True
        Else
            Chargement.Q2_unloaded = False
        End If

        ' Axis y counts as unloaded when no yy distributed-load, point-load or end-moment box is
        ' checked for G, Q1 or Q2. Axial efforts do not affect this flag.
        If CB_GyyDisLoad.Checked = False And CB_GyyPointLoad.Checked = False And CB_GyyEndMoments.Checked = False And _
            CB_Q1yyDisLoad.Checked = False And CB_Q1yyPointLoad.Checked = False And CB_Q1yyEndMoments.Checked = False And _
            CB_Q2yyDisLoad.Checked = False And CB_Q2yyPointLoad.Checked = False And CB_Q2yyEndMoments.Checked = False Then
            Chargement.axe_y_unloaded = True
        Else
            Chargement.axe_y_unloaded = False
        End If


    End Sub

End Class
