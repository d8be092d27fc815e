' Resets the shared result store and picks the steel strength values for the chosen profile.
' Clear_results zeroes the per-index result tables and the global slenderness and reduction values
' in Res, then empties the error lines in Dialog1, so a new calculation starts without leftovers
' from the previous one. Attribution_fy_fu writes E, then looks up fy and fu on Profile_choisi
' from its grade, its standard code and its wall thickness. Those three fields are the only ones
' it writes on Profile_choisi.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The loop bounds are fixed here (first index 0 to 10, second 0 to 3), so the tables in Res
    ''' must accept at least these indices, and any entries beyond them keep their previous values.
    ''' </summary>
    Private Sub Clear_results()
        Dim i, j As Integer

        For i = 0 To 10
            For j = 0 To 3
                Res.alpha_cri(i, j) = 0
                Res.alpha_pla(i, j) = 0
                Res.alpha_ela(i, j) = 0
                Res.RHS_lambdaL(i, j) = 0
                Res.RHS_lambda0(i, j) = 0
                Res.RHS_KhiL(i, j) = 0
                Res.RHS_KhiLRel_min(j) = 0
                ' EHS_psi and EHS_LambdaG are set to Nothing rather than 0, which gives the
                ' default value of whatever type they are declared with.
                Res.EHS_psi(j) = Nothing
            Next
        Next
        Res.RHS_KhiLRel_min_prep = 0
        Res.RHS_lambdaGy = 0
        Res.RHS_lambdaGz = 0
        Res.EHS_LambdaG = Nothing
        Res.RHS_KhiGy = 0
        Res.RHS_KhiGz = 0
        Res.RHS_KhiG = 0
        ' Clearing the error lines here keeps messages from an earlier run from appearing with the
        ' new results.
        Dialog1.lignes_erreur.Clear()

    End Sub
    ''' <summary>
    ''' Looks up fy and fu by grade, then standard code, then thickness. The thickness bands are
    ''' tested from thinnest upward with inclusive limits, so the first band whose limit is not
    ''' below Epaisseur wins. For example, grade 355, standard 10210 and Epaisseur 50 fails the
    ''' tests against 3, 16 and 40, matches 63, and gives fy 335 and fu 470.
    ''' </summary>
    Private Sub Attribution_fy_fu()
        ' E is written before the grade is checked, so it is 210000 even when fy and fu are left
        ' unchanged.
        Profile_choisi.E = 210000
        Select Case Profile_choisi.Nuance
            ' For a numeric grade, Nothing equals 0, so both labels catch an unset grade. In that
            ' case fy and fu keep whatever values they already had, as they also do for any grade,
            ' standard code or thickness not listed below.
            Case 0, Nothing
            Case 235
                If Profile_choisi.Norme = 10210 Then
                    ' A thickness of exactly 16 falls in this first band, because every limit is
                    ' inclusive.
                    If Profile_choisi.Section.Epaisseur <= 16 Then
                        Profile_choisi.fy = 235
                        Profile_choisi.fu = 360
                    ElseIf Profile_choisi.Section.Epaisseur <= 40 Then
                        Profile_choisi.fy = 225
                        Profile_choisi.fu = 360
                    ElseIf Profile_choisi.Section.Epaisseur <= 100 Then
                        Profile_choisi.fy = 215
                        Profile_choisi.fu = 360
                    ElseIf Profile_choisi.Section.Epaisseur <= 120 Then
                        ' Above 120 no branch matches under standard 10210, so fy and fu keep
                        ' their earlier values.
                        Profile_choisi.fy = 195
                        Profile_choisi.fu = 350
                    End If
                ElseIf Profile_choisi.Norme = 10219 Then
                    ' Under standard 10219 the bands stop at 40. For grade 235 and Epaisseur 50
                    ' neither test matches, so fy and fu stay unchanged.
                    If Profile_choisi.Section.Epaisseur <= 16 Then
                        Profile_choisi.fy = 235
                        Profile_choisi.fu = 360
                    ElseIf Profile_choisi.Section.Epaisseur <= 40 Then
                        Profile_choisi.fy = 225
                        Profile_choisi.fu = 360
                    End If
                End If
            Case 275
                If Profile_choisi.Norme = 10210 Then
                    ' Grades 275 and 355 add a band up to 3 with a higher fu (430 and 510) than
                    ' the next band. Their fy stays at the nominal grade value up to 16.
                    If Profile_choisi.Section.Epaisseur <= 3 Then
                        Profile_choisi.fy = 275
                        Profile_choisi.fu = 430
                    ElseIf Profile_choisi.Section.Epaisseur <= 16 Then
                        Profile_choisi.fy = 275
                        Profile_choisi.fu = 410
                    ElseIf Profile_choisi.Section.Epaisseur <= 40 Then
                        Profile_choisi.fy = 265
                        Profile_choisi.fu = 410
                    ElseIf Profile_choisi.Section.Epaisseur <= 63 Then
                        Profile_choisi.fy = 255
                        Profile_choisi.fu = 410
                    ElseIf Profile_choisi.Section.Epaisseur <= 80 Then
                        Profile_choisi.fy = 245
                        Profile_choisi.fu = 410
                    ElseIf Profile_choisi.Section.Epaisseur <= 100 Then
                        Profile_choisi.fy = 235
                        Profile_choisi.fu = 410
                    ElseIf Profile_choisi.Section.Epaisseur <= 120 Then
                        Profile_choisi.fy = 225
                        Profile_choisi.fu = 400
                    End If
                ElseIf Profile_choisi.Norme = 10219 Then
                    If Profile_choisi.Section.Epaisseur <= 3 Then
                        Profile_choisi.fy = 275
                        Profile_choisi.fu = 430
                    ElseIf Profile_choisi.Section.Epaisseur <= 16 Then
                        Profile_choisi.fy = 275
                        Profile_choisi.fu = 410
                    ElseIf Profile_choisi.Section.Epaisseur <= 40 Then
                        Profile_choisi.fy = 265
                        Profile_choisi.fu = 410
                    End If
                End If
            Case 355
                If Profile_choisi.Norme = 10210 Then

                    ' Uses the same band limits as grade 275 under 10210 (3, 16, 40, 63, 80, 100,
                    ' 120); only the values differ.
                    If Profile_choisi.Section.Epaisseur <= 3 Then
                        Profile_choisi.fy = 355
                        Profile_choisi.fu = 510
                    ElseIf Profile_choisi.Section.Epaisseur <= 16 Then
                        Profile_choisi.fy = 355
                        Profile_choisi.fu = 470
                    ElseIf Profile_choisi.Section.Epaisseur <= 40 Then
                        Profile_choisi.fy = 345
                        Profile_choisi.fu = 470
                    ElseIf Profile_choisi.Section.Epaisseur <= 63 Then
                        Profile_choisi.fy = 335
                        Profile_choisi.fu = 470
                    ElseIf Profile_choisi.Section.Epaisseur <= 80 Then
                        Profile_choisi.fy = 325
                        Profile_choisi.fu = 470
                    ElseIf Profile_choisi.Section.Epaisseur <= 100 Then
                        Profile_choisi.fy = 315
                        Profile_choisi.fu = 470
                    ElseIf Profile_choisi.Section.Epaisseur <= 120 Then
                        Profile_choisi.fy = 295
                        Profile_choisi.fu = 450
                    End If
                ElseIf Profile_choisi.Norme = 10219 Then
                    If Profile_choisi.Section.Epaisseur <= 3 Then
                        Profile_choisi.fy = 355
                        Profile_choisi.fu = 510
                    ElseIf Profile_choisi.Section.Epaisseur <= 16 Then
                        Profile_choisi.fy = 355
                        Profile_choisi.fu = 470
                    ElseIf Profile_choisi.Section.Epaisseur <= 40 Then
                        Profile_choisi.fy = 345
                        Profile_choisi.fu = 470
                    End If
                End If
            ' Grades 420 and 460 have only three bands under 10210, ending at 65 instead of 63.
            ' Under 10219 they use a lower fu than under 10210 for the same thickness.
            Case 420
                If Profile_choisi.Norme = 10210 Then
                    If Profile_choisi.Section.Epaisseur <= 16 Then
                        Profile_choisi.fy = 420
                        Profile_choisi.fu = 520
                    ElseIf Profile_choisi.Section.Epaisseur <= 40 Then
                        Profile_choisi.fy = 400
                        Profile_choisi.fu = 520
                    ElseIf Profile_choisi.Section.Epaisseur <= 65 Then
                        Profile_choisi.fy = 390
                        Profile_choisi.fu = 520
                    End If
                ElseIf Profile_choisi.Norme = 10219 Then
                    If Profile_choisi.Section.Epaisseur <= 16 Then
                        Profile_choisi.fy = 420
                        Profile_choisi.fu = 500
                    ElseIf Profile_choisi.Section.Epaisseur <= 40 Then
                        Profile_choisi.fy = 400
                        Profile_choisi.fu = 500
                    End If
                End If
            Case 460
                If Profile_choisi.Norme = 10210 Then
                    If Profile_choisi.Section.Epaisseur <= 16 Then
                        Profile_choisi.fy = 460
                        Profile_choisi.fu = 540
                    ElseIf Profile_choisi.Section.Epaisseur <= 40 Then
                        Profile_choisi.fy = 440
                        Profile_choisi.fu = 540
                    ElseIf Profile_choisi.Section.Epaisseur <= 65 Then
                        Profile_choisi.fy = 430
                        Profile_choisi.fu = 540
                    End If
                ElseIf Profile_choisi.Norme = 10219 Then
                    ' For grade 460 under 10219, Epaisseur 30 fails the test against 16 and
                    ' matches 40, giving fy 440 and fu 530.
                    If Profile_choisi.Section.Epaisseur <= 16 Then
                        Profile_choisi.fy = 460
                        Profile_choisi.fu = 530
                    ElseIf Profile_choisi.Section.Epaisseur <= 40 Then
                        Profile_choisi.fy = 440
                        Profile_choisi.fu = 530
                    End If
                End If
        End Select
    End Sub

End Class
