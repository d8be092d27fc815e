' Reads a semicolon-separated section catalogue chosen by the RB_CHS, RB_EHS, RB_SHS and RB_RHS
' radio buttons, and by RB_EN10219 for catalogue files that hold two lists, then fills LB_Profile
' with the section names. Selecting a name copies that row's fields into Profile_choisi.Section
' and recomputes the rounded area, moduli and inertias into the text boxes, then redraws
' PB_Profile. ImportHS is re-run from disk on each lookup rather than cached, so names only
' resolve while the radio buttons still match the ones used to fill the list box. The load
' handlers parse typed values into the shared Chargement object, accepting either decimal
' separator, and invalidate PB_Gyy so Diag_moment redraws it. Unticking a load check box disables
' its boxes and writes 0 into them.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the rows of the catalogue for the checked section type, each row holding the split
    ''' fields of one CSV line. If no type button is checked, or the file cannot be opened, the list
    ''' is empty. Every failure inside a branch is caught, so callers get a possibly partial list
    ''' and never an exception.
    ''' </summary>
    Function ImportHS() As List(Of String())

        Dim Temp As String()
        Dim TempList As New List(Of String())
        Dim ReturnList As New List(Of String())
        'Si l'utilisateur choisi le type CHS
        If RB_CHS.Checked Then
            Try
                'Initialisation de la lecture
                Using mySr2 As New IO.StreamReader(Path_WorkRep & "\Bdd_CHS.csv", System.Text.Encoding.Default)
                    Dim LigneEcrite As String

                    'Lecture et tri du fichier (Base de donnée de profile)
                    While Not mySr2.EndOfStream
                        LigneEcrite = mySr2.ReadLine
                        ' Lines holding only whitespace are dropped before splitting.
                        If Not LigneEcrite.Trim.Equals("") Then
                            Try
                                Temp = LigneEcrite.Split(";")
                                ' Only lines with exactly 3 fields are kept, so a malformed line
                                ' is dropped and does not shift the fixed indices used below. No
                                ' branch ever returns index 0 of the kept rows.
                                If Temp.Length = 3 Then
                                    'Ajout à la liste temp list -> ajout des informations de profil pour chaque ligne
                                    TempList.Add(Temp)
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    End While

                End Using
                'En fonction du catalogue choisi par l'utilisateur on prend seulement les infos du catalogue choisi dans la List
                If RB_EN10219.Checked Then
                    ' The CHS file holds two catalogues back to back. With RB_EN10219 checked,
                    ' kept rows 1 to 221 (221 rows) are returned. Otherwise rows 223 to the end
                    ' are returned, and row 222 belongs to neither. For example, 300 kept rows
                    ' give 221 or 77 profiles. With fewer than 222 kept rows, TempList(I) throws
                    ' and the outer Catch returns the rows copied so far.
                    For I As Integer = 1 To 221
                        'Ajout à la list Returnlist qui est la list à renvoyer. (liste avec tous les prof d'un catalogue)
                        ReturnList.Add(TempList(I))
                    Next
                Else
                    For I As Integer = 223 To TempList.Count - 1
                        ReturnList.Add(TempList(I))
                    Next
                End If
            Catch ex As Exception
            End Try
            'idem
        ElseIf RB_EHS.Checked Then
            Try
                Using mySr2 As New IO.StreamReader(Path_WorkRep & "\Bdd_EHS.csv", System.Text.Encoding.Default)
                    Dim LigneEcrite As String
                    While Not mySr2.EndOfStream
                        LigneEcrite = mySr2.ReadLine
                        If Not LigneEcrite.Trim.Equals("") Then
                            Try
                                Temp = LigneEcrite.Split(";")
                                If Temp.Length = 4 Then
                                    TempList.Add(Temp)
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    End While
                End Using
                ' EHS has a single catalogue: every kept row except index 0 is returned, and
                ' RB_EN10219 is not consulted.
                For I As Integer = 1 To TempList.Count - 1
                    ReturnList.Add(TempList(I))
                Next
            Catch ex As Exception
            End Try
            'idem
        ElseIf RB_SHS.Checked Then
            Try
                Using mySr2 As New IO.StreamReader(Path_WorkRep & "\Bdd_SHS.csv", System.Text.Encoding.Default)
                    Dim LigneEcrite As String
                    While Not mySr2.EndOfStream
                        LigneEcrite = mySr2.ReadLine
                        If Not LigneEcrite.Trim.Equals("") Then
                            Try
                                Temp = LigneEcrite.Split(";")
                                If Temp.Length = 5 Then
                                    TempList.Add(Temp)
                                End If
                            Catch ex As Exception

                            End Try
                        End If
                    End While
                End Using
                ' As in the CHS branch, a filtered SHS list with fewer than 138 rows, or a missing
                ' file, ends in the Catch with the rows added so far. Rows 1 to 137 form the first
                ' catalogue and row 138 is skipped.
                If RB_EN10219.Checked Then
                    For I As Integer = 1 To 137
                        ReturnList.Add(TempList(I))
                    Next
                Else
                    For I As Integer = 139 To TempList.Count - 1
                        ReturnList.Add(TempList(I))
                    Next
                End If
            Catch ex As Exception
            End Try
        ElseIf RB_RHS.Checked Then
            Try
                Using mySr2 As New IO.StreamReader(Path_WorkRep & "\Bdd_RHS.csv", System.Text.Encoding.Default)
                    Dim LigneEcrite As String
                    While Not mySr2.EndOfStream
                        LigneEcrite = mySr2.ReadLine
                        If Not LigneEcrite.Trim.Equals("") Then
                            Try
                                Temp = LigneEcrite.Split(";")
                                If Temp.Length = 6 Then
                                    TempList.Add(Temp)
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    End While
                End Using
                ' Same layout as SHS: rows 1 to 166, then row 167 skipped and rows 168 onwards for
                ' the other catalogue. A short list also ends in the Catch.
                If RB_EN10219.Checked Then
                    For I As Integer = 1 To 166
                        ReturnList.Add(TempList(I))
                    Next
                Else
                    For I As Integer = 168 To TempList.Count - 1
                        ReturnList.Add(TempList(I))
                    Next
                End If
            Catch ex As Exception
            End Try
        End If

        'ReturnList ->> liste avec tous les prof d'un catalogue
        Return ReturnList

    End Function

    ''' <summary>
    ''' Refills LB_Profile for the current radio-button state, using the dictionary Dictionnaire
    ''' returns for the chosen language.
    ''' </summary>
    Sub Charg_LB_Profile(Langue_choisie As String)
        Dim Dico As Dictionary(Of String, String) = Dictionnaire(Langue_choisie)
        Dim List As List(Of String()) = ImportHS()
        ' Dictionnaire and ImportHS run before the Try, so only errors while filling the box are
        ' swallowed. A missing CUSTPROF key throws after Clear, which leaves the box empty.
        Try
            LB_Profile.Items.Clear()
            ' Item 0 is the CUSTPROF entry, so catalogue names start at index 1 and the selection
            ' handler treats index 0 on its own.
            LB_Profile.Items.Add(Dico("CUSTPROF"))
            For I As Integer = 0 To List.Count - 1
                LB_Profile.Items.Add(List(I)(0))
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 opens the profile dialog; any other index is resolved by name. Both paths then reach
    ''' the property block below, which recomputes from Profile_choisi.Section as it stands. On the
    ''' index-0 path that means whatever it holds once the dialog closes, or its earlier contents
    ''' when Indicateur_open is non-zero.
    ''' </summary>
    Private Sub LB_Profile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LB_Profile.SelectedIndexChanged
        ' Clearing the list for a reload leaves no item selected: nothing to apply.
        If LB_Profile.SelectedIndex = -1 Then Exit Sub
        'Application des profils perso
        If LB_Profile.SelectedIndex = 0 Then
            If Indicateur_open = 0 Then
                Dim CreaProfil As New Profile_Creator
                ' ShowDialog blocks until the dialog closes; only then does the recompute below
                ' run.
                CreaProfil.ShowDialog(Me)
            End If
        Else

            ' The catalogue is read again from disk here rather than kept from Charg_LB_Profile.
            Dim List As List(Of String()) = ImportHS()
            Dim I As Integer = 0

            While List(I)(0) <> LB_Profile.SelectedItem.ToString()
                I += 1
            End While
            Profile_choisi.Section.Nom = List(I)(0)
            Profile_choisi.Section.Hauteur = List(I)(1)

            ' The field layout per type matches the counts ImportHS filters on. RHS rows carry 6
            ' fields: 0 Nom, 1 Hauteur, 2 Largeur, 3 Epaisseur, 4 Rayon_int, 5 Rayon_out.
            If RB_RHS.Checked Then
                Profile_choisi.Section.Largeur = List(I)(2)
                Profile_choisi.Section.Epaisseur = List(I)(3)
                Profile_choisi.Section.Rayon_int = List(I)(4)
                Profile_choisi.Section.Rayon_out = List(I)(5)
            ElseIf RB_SHS.Checked Then
                ' SHS rows have no separate Largeur column, so Largeur takes column 1 like
                ' Hauteur, and the later fields sit one column lower than in RHS.
                Profile_choisi.Section.Largeur = List(I)(1)
                Profile_choisi.Section.Epaisseur = List(I)(2)
                Profile_choisi.Section.Rayon_int = List(I)(3)
                Profile_choisi.Section.Rayon_out = List(I)(4)
            ElseIf RB_CHS.Checked Then
                ' CHS rows carry only 3 fields. Largeur repeats column 1, and Rayon_int and
                ' Rayon_out keep whatever an earlier selection left, since the CHS formulas do not
                ' read them.
                Profile_choisi.Section.Largeur = List(I)(1)
                Profile_choisi.Section.Epaisseur = List(I)(2)
            ElseIf RB_EHS.Checked Then
                ' EHS rows carry 4 fields, with Hauteur and Largeur in separate columns, and no
                ' radii are read.
                Profile_choisi.Section.Largeur = List(I)(2)
                Profile_choisi.Section.Epaisseur = List(I)(3)
            End If
        End If

        'Mise à jour des propriétés géométriques

        If RB_RHS.Checked Or RB_SHS.Checked Then

            TB_Aire.Clear()
            ' Each property is rounded to two decimals by Math.Round, which by default rounds
            ' midpoints to even. It is then stored as text by Convert.ToString in the current
            ' culture, so an area of 1234.5678 becomes 1234.57 or 1234,57. SHS uses the RHS
            ' formulas because its Largeur was set equal to Hauteur above.
            Profile_choisi.Section.A = Convert.ToString(Math.Round(AireRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out), 2))
            TB_Aire.Text = Profile_choisi.Section.A


            TB_Wely.Clear()
            Profile_choisi.Section.Wely = Convert.ToString(Math.Round(Module_flexion_el_yyRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out), 2))
            TB_Wely.Text = Profile_choisi.Section.Wely

            TB_Welz.Clear()
            Profile_choisi.Section.Welz = Convert.ToString(Math.Round(Module_flexion_el_zzRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out), 2))
            TB_Welz.Text = Profile_choisi.Section.Welz

            TB_Wply.Clear()
            Profile_choisi.Section.Wply = Convert.ToString(Math.Round(Module_flexion_pl_yyRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out), 2))
            TB_Wply.Text = Profile_choisi.Section.Wply

            TB_Wplz.Clear()
            Profile_choisi.Section.Wplz = Convert.ToString(Math.Round(Module_flexion_pl_zzRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out), 2))
            TB_Wplz.Text = Profile_choisi.Section.Wplz

            TB_Iy.Clear()
            Profile_choisi.Section.Iy = Convert.ToString(Math.Round(Inertie_yyRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out), 2))
            TB_Iy.Text = Profile_choisi.Section.Iy

            TB_Iz.Clear()
            Profile_choisi.Section.Iz = Convert.ToString(Math.Round(Inertie_zzRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int, Profile_choisi.Section.Rayon_out), 2))
            TB_Iz.Text = Profile_choisi.Section.Iz

        ElseIf RB_CHS.Checked Then

            TB_Aire.Clear()
            ' CHS properties depend only on Hauteur and Epaisseur.
            Profile_choisi.Section.A = Convert.ToString(Math.Round(AireCHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Epaisseur), 2))
            TB_Aire.Text = Profile_choisi.Section.A


            TB_Wely.Clear()
            Profile_choisi.Section.Wely = Convert.ToString(Math.Round(Module_flexion_elCHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Epaisseur), 2))
            TB_Wely.Text = Profile_choisi.Section.Wely


            TB_Welz.Clear()
            ' A circle gives the same values about both axes, so each z-z value is the same call
            ' with the same arguments as its y-y counterpart.
            Profile_choisi.Section.Welz = Convert.ToString(Math.Round(Module_flexion_elCHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Epaisseur), 2))
            TB_Welz.Text = Profile_choisi.Section.Welz


            TB_Wply.Clear()
            Profile_choisi.Section.Wply = Convert.ToString(Math.Round(Module_flexion_plCHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Epaisseur), 2))
            TB_Wply.Text = Profile_choisi.Section.Wply

            TB_Wplz.Clear()
            Profile_choisi.Section.Wplz = Convert.ToString(Math.Round(Module_flexion_plCHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Epaisseur), 2))
            TB_Wplz.Text = Profile_choisi.Section.Wplz

            TB_Iy.Clear()
            Profile_choisi.Section.Iy = Convert.ToString(Math.Round(InertieCHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Epaisseur), 2))
            TB_Iy.Text = Profile_choisi.Section.Iy

            TB_Iz.Clear()
            Profile_choisi.Section.Iz = Convert.ToString(Math.Round(InertieCHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Epaisseur), 2))
            TB_Iz.Text = Profile_choisi.Section.Iz

        ElseIf RB_EHS.Checked Then

            TB_Aire.Clear()
            Profile_choisi.Section.A = Convert.ToString(Math.Round(AireEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur), 2))
            TB_Aire.Text = Profile_choisi.Section.A


            TB_Wely.Clear()
            Profile_choisi.Section.Wely = Convert.ToString(Math.Round(Module_flexion_el_yyEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur), 2))
            TB_Wely.Text = Profile_choisi.Section.Wely

            TB_Welz.Clear()
            Profile_choisi.Section.Welz = Convert.ToString(Math.Round(Module_flexion_el_zzEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur), 2))
            TB_Welz.Text = Profile_choisi.Section.Welz

            TB_Wply.Clear()
            Profile_choisi.Section.Wply = Convert.ToString(Math.Round(Module_flexion_pl_yyEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur), 2))
            TB_Wply.Text = Profile_choisi.Section.Wply

            TB_Wplz.Clear()
            Profile_choisi.Section.Wplz = Convert.ToString(Math.Round(Module_flexion_pl_zzEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur), 2))
            TB_Wplz.Text = Profile_choisi.Section.Wplz

            TB_Iy.Clear()
            Profile_choisi.Section.Iy = Convert.ToString(Math.Round(Inertie_yyEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur), 2))
            TB_Iy.Text = Profile_choisi.Section.Iy

            TB_Iz.Clear()
            Profile_choisi.Section.Iz = Convert.ToString(Math.Round(Inertie_zzEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur, Profile_choisi.Section.Epaisseur), 2))
            TB_Iz.Text = Profile_choisi.Section.Iz

        End If

        'Affichage du profil dans la picture box
        PB_Profile.Invalidate()

        ' Reached after both the catalogue path and the index-0 path, but not on the early exit
        ' for index -1.
        Onglet_res_mode_brouillard()
    End Sub

    Sub Affichage_caractéristiques()
        'Lecture des caractéristiques d'un profil
        Dim List As List(Of String()) = ImportHS()
        Dim I As Integer = 0

        While List(I)(0) <> Profile_choisi.Section.Nom
            I += 1
        End While

    End Sub


    Private Sub PB_Profile_Paint(sender As Object, e As PaintEventArgs) Handles PB_Profile.Paint
        ' Runs whenever PB_Profile is invalidated, as after a profile selection. The height is
        ' passed before the width.
        Dessin(PB_Profile.Height, PB_Profile.Width, e.Graphics, 0, 0)
    End Sub

    Private Sub TB_GAxialEffort_TextChanged(sender As Object, e As EventArgs) Handles TB_GAxialEffort.TextChanged
        Try
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.GAxialEffort = Convert.ToDouble(Replace(TB_GAxialEffort.Text, ",", "."))
            Else
                Chargement.GAxialEffort = Convert.ToDouble(Replace(TB_GAxialEffort.Text, ".", ","))
            End If
            ' A negative value is labelled Traction and a positive one Compression, so compression
            ' is positive here. Exactly 0 hides the label.
            If Chargement.GAxialEffort < 0 Then
                L_GIndicN.Text = "Traction"
                L_GIndicN.Visible = True
            ElseIf Chargement.GAxialEffort > 0 Then
                L_GIndicN.Text = "Compression"
                L_GIndicN.Visible = True
            Else
                L_GIndicN.Visible = False
            End If

        Catch ex As Exception
        End Try
        ' This call sits outside the Try, so it runs even when the typed text failed to parse.
        Onglet_res_mode_brouillard()
    End Sub

    Private Sub CB_GyyDisLoad_CheckedChanged(sender As Object, e As EventArgs) Handles CB_GyyDisLoad.CheckedChanged
        If CB_GyyDisLoad.Checked Then
            TB_GyyDisLoad.Enabled = True
        Else
            TB_GyyDisLoad.Enabled = False
            ' Setting Text still works on a disabled box and fires TB_GyyDisLoad_TextChanged. That
            ' handler zeroes Chargement.GyyDisLoad and redraws the diagram.
            TB_GyyDisLoad.Text = 0
        End If
        Onglet_res_mode_brouillard()
    End Sub

    Private Sub CB_GyyPointLoad_CheckedChanged(sender As Object, e As EventArgs) Handles CB_GyyPointLoad.CheckedChanged
        If CB_GyyPointLoad.Checked Then
            TB_GyyPointLoad.Enabled = True
        Else
            TB_GyyPointLoad.Enabled = False
            ' The reset goes through TB_GyyPointLoad_TextChanged, so Chargement.GyyPointLoad is
            ' zeroed as well.
            TB_GyyPointLoad.Text = 0
        End If
        Onglet_res_mode_brouillard()
    End Sub

    Private Sub CB_GyyEndMoments_CheckedChanged(sender As Object, e As EventArgs) Handles CB_GyyEndMoments.CheckedChanged
        If CB_GyyEndMoments.Checked Then
            TB_GyyMl.Enabled = True
            TB_GyyMr.Enabled = True
        Else
            TB_GyyMl.Enabled = False
            TB_GyyMr.Enabled = False

            ' The reset goes through TB_GyyMl_TextChanged, so Chargement.GyyMl is zeroed as
            ' well.
            TB_GyyMl.Text = 0
            TB_GyyMr.Text = 0

        End If
        Onglet_res_mode_brouillard()
    End Sub

    Private Sub CB_GzzDisLoad_CheckedChanged(sender As Object, e As EventArgs) Handles CB_GzzDisLoad.CheckedChanged
        ' This box follows the same pattern as the y-y check boxes. Ticking enables the value box;
        ' unticking disables it and writes the Integer 0, which becomes the text "0".
        If CB_GzzDisLoad.Checked Then
            TB_GzzDisLoad.Enabled = True
        Else
            TB_GzzDisLoad.Enabled = False
            TB_GzzDisLoad.Text = 0
        End If
        Onglet_res_mode_brouillard()
    End Sub

    Private Sub CB_GzzPointLoad_CheckedChanged(sender As Object, e As EventArgs) Handles CB_GzzPointLoad.CheckedChanged
        If CB_GzzPointLoad.Checked Then
            TB_GzzPointLoad.Enabled = True
        Else
            TB_GzzPointLoad.Enabled = False
            TB_GzzPointLoad.Text = 0
        End If
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Both end-moment boxes are enabled, disabled and reset together.
    ''' </summary>
    Private Sub CB_GzzEndMoments_CheckedChanged(sender As Object, e As EventArgs) Handles CB_GzzEndMoments.CheckedChanged
        If CB_GzzEndMoments.Checked Then
            TB_GzzMl.Enabled = True
            TB_GzzMr.Enabled = True
        Else
            TB_GzzMl.Enabled = False
            TB_GzzMr.Enabled = False

            TB_GzzMl.Text = 0
            TB_GzzMr.Text = 0
        End If
        Onglet_res_mode_brouillard()
    End Sub

    Private Sub PB_Gyy_Paint(sender As Object, e As PaintEventArgs) Handles PB_Gyy.Paint
        ' Diag_moment is given the text boxes themselves, not the parsed Chargement values, so
        ' the diagram follows the typed text.
        Diag_moment(PB_Gyy, TB_L, TB_GyyDisLoad, TB_GyyPointLoad, TB_GyyMl, TB_GyyMr, e)
    End Sub

    Private Sub TB_GyyDisLoad_TextChanged(sender As Object, e As EventArgs) Handles TB_GyyDisLoad.TextChanged
        Try
            ' Invalidate comes before the parse. PB_Gyy is therefore redrawn from the typed text
            ' even when that text does not parse and Chargement.GyyDisLoad keeps its old value.
            PB_Gyy.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.GyyDisLoad = Convert.ToDouble(Replace(TB_GyyDisLoad.Text, ",", "."))
            Else
                Chargement.GyyDisLoad = Convert.ToDouble(Replace(TB_GyyDisLoad.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    Private Sub TB_GyyPointLoad_TextChanged(sender As Object, e As EventArgs) Handles TB_GyyPointLoad.TextChanged
        Try
            PB_Gyy.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                ' This uses the same separator rewrite as the axial force. On unparsable text,
                ' Chargement.GyyPointLoad keeps its previous value while the diagram still
                ' redraws.
                Chargement.GyyPointLoad = Convert.ToDouble(Replace(TB_GyyPointLoad.Text, ",", "."))
            Else
                Chargement.GyyPointLoad = Convert.ToDouble(Replace(TB_GyyPointLoad.Text, ".", ","))
            End If
        Catch ex As Exception

        End Try
        Onglet_res_mode_brouillard()
    End Sub

    Private Sub TB_GyyMl_TextChanged(sender As Object, e As EventArgs) Handles TB_GyyMl.TextChanged
        Try
            PB_Gyy.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                ' Same handling for the left end moment. An unparsable entry leaves
                ' Chargement.GyyMl unchanged, but PB_Gyy is still invalidated first.
                Chargement.GyyMl = Convert.ToDouble(Replace(TB_GyyMl.Text, ",", "."))
            Else
                Chargement.GyyMl = Convert.ToDouble(Replace(TB_GyyMl.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

End Class
