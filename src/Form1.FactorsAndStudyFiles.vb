' Copies numbers typed into the form's text boxes into the shared beam (Poutre) and load
' (Chargement) objects, and saves or reopens a whole study as an .hls text file of "KEY = value"
' lines. Each text-change handler rewrites the text to use MyConst.SEPARATEURDECIMAL, converts it
' to Double, keeps the old value silently when the text won't parse, and then calls
' Onglet_res_mode_brouillard. Saving writes the pairs that Recap_donnees returns. Opening reads
' them back into a dictionary and sets the controls, and setting the text boxes fires these same
' handlers, so loaded values reach the model the same way typed ones do. Nom_fichier is shared
' state: Save As and Open set it, and Save writes to it.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub TB_Q2zzPointLoad_TextChanged(sender As Object, e As EventArgs) Handles TB_Q2zzPointLoad.TextChanged
        Try
            ' The invalidate comes before the conversion, so PB_Q2zz is redrawn on every change,
            ' even when the new text fails to parse.
            PB_Q2zz.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q2zzPointLoad = Convert.ToDouble(Replace(TB_Q2zzPointLoad.Text, ",", "."))
            Else
                Chargement.Q2zzPointLoad = Convert.ToDouble(Replace(TB_Q2zzPointLoad.Text, ".", ","))
            End If

        Catch ex As Exception
        End Try
        ' This runs after the Try and so on every change, whether or not the value was stored.
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Same parse-and-store pattern as the point load above, writing Chargement.Q2zzMl and also
    ''' redrawing PB_Q2zz.
    ''' </summary>
    Private Sub TB_Q2zzMl_TextChanged(sender As Object, e As EventArgs) Handles TB_Q2zzMl.TextChanged
        Try
            PB_Q2zz.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q2zzMl = Convert.ToDouble(Replace(TB_Q2zzMl.Text, ",", "."))
            Else
                Chargement.Q2zzMl = Convert.ToDouble(Replace(TB_Q2zzMl.Text, ".", ","))
            End If

        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()

    End Sub

    ''' <summary>
    ''' Same pattern again for Chargement.Q2zzMr, with the same redraw of PB_Q2zz.
    ''' </summary>
    Private Sub TB_Q2zzMr_TextChanged(sender As Object, e As EventArgs) Handles TB_Q2zzMr.TextChanged
        Try
            PB_Q2zz.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q2zzMr = Convert.ToDouble(Replace(TB_Q2zzMr.Text, ",", "."))
            Else
                Chargement.Q2zzMr = Convert.ToDouble(Replace(TB_Q2zzMr.Text, ".", ","))
            End If

        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Writes Poutre.Longueur with the same separator handling. Unlike the Q2zz handlers, it
    ''' invalidates no picture box.
    ''' </summary>
    Private Sub TB_L_TextChanged(sender As Object, e As EventArgs) Handles TB_L.TextChanged
        Try
            If MyConst.SEPARATEURDECIMAL = "." Then
                Poutre.Longueur = Convert.ToDouble(Replace(TB_L.Text, ",", "."))
            Else
                Poutre.Longueur = Convert.ToDouble(Replace(TB_L.Text, ".", ","))
            End If

        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Each handler from here down to TB_GammaM1 follows the TB_L pattern and writes one field of
    ''' Poutre. Text that won't parse leaves that field unchanged, and none of them redraws a
    ''' picture.
    ''' </summary>
    Private Sub TB_GammaGsup_TextChanged(sender As Object, e As EventArgs) Handles TB_GammaGsup.TextChanged
        Try
            If MyConst.SEPARATEURDECIMAL = "." Then
                Poutre.GammaGsup = Convert.ToDouble(Replace(TB_GammaGsup.Text, ",", "."))
            Else
                Poutre.GammaGsup = Convert.ToDouble(Replace(TB_GammaGsup.Text, ".", ","))
            End If

        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    Private Sub TB_GammaGinf_TextChanged(sender As Object, e As EventArgs) Handles TB_GammaGinf.TextChanged
        Try
            If MyConst.SEPARATEURDECIMAL = "." Then
                Poutre.GammaGinf = Convert.ToDouble(Replace(TB_GammaGinf.Text, ",", "."))
            Else
                Poutre.GammaGinf = Convert.ToDouble(Replace(TB_GammaGinf.Text, ".", ","))
            End If

        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    Private Sub TB_GammaQ_TextChanged(sender As Object, e As EventArgs) Handles TB_GammaQ.TextChanged
        Try
            If MyConst.SEPARATEURDECIMAL = "." Then
                Poutre.GammaQ = Convert.ToDouble(Replace(TB_GammaQ.Text, ",", "."))
            Else
                Poutre.GammaQ = Convert.ToDouble(Replace(TB_GammaQ.Text, ".", ","))
            End If

        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    Private Sub TB_Psi01_TextChanged(sender As Object, e As EventArgs) Handles TB_Psi01.TextChanged
        Try
            If MyConst.SEPARATEURDECIMAL = "." Then
                Poutre.Psi01 = Convert.ToDouble(Replace(TB_Psi01.Text, ",", "."))
            Else
                Poutre.Psi01 = Convert.ToDouble(Replace(TB_Psi01.Text, ".", ","))
            End If

        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    Private Sub TB_Psi02_TextChanged(sender As Object, e As EventArgs) Handles TB_Psi02.TextChanged
        Try
            If MyConst.SEPARATEURDECIMAL = "." Then
                Poutre.Psi02 = Convert.ToDouble(Replace(TB_Psi02.Text, ",", "."))
            Else
                Poutre.Psi02 = Convert.ToDouble(Replace(TB_Psi02.Text, ".", ","))
            End If

        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    Private Sub TB_GammaM0_TextChanged(sender As Object, e As EventArgs) Handles TB_GammaM0.TextChanged
        Try
            If MyConst.SEPARATEURDECIMAL = "." Then
                Poutre.GammaM0 = Convert.ToDouble(Replace(TB_GammaM0.Text, ",", "."))
            Else
                Poutre.GammaM0 = Convert.ToDouble(Replace(TB_GammaM0.Text, ".", ","))
            End If

        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    Private Sub TB_GammaM1_TextChanged(sender As Object, e As EventArgs) Handles TB_GammaM1.TextChanged
        Try
            If MyConst.SEPARATEURDECIMAL = "." Then
                Poutre.GammaM1 = Convert.ToDouble(Replace(TB_GammaM1.Text, ",", "."))
            Else
                Poutre.GammaM1 = Convert.ToDouble(Replace(TB_GammaM1.Text, ".", ","))
            End If

        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub


    ''' <summary>
    ''' The language dictionary is fetched up front so the confirmation message at the end uses the
    ''' current Langue.
    ''' </summary>
    Private Sub SaveAsTSMI_Click(sender As Object, e As EventArgs) Handles SaveAsTSMI.Click
        Dim Dictio As Dictionary(Of String, String) = Dictionnaire(Langue)

        Try
            Dim dlg As SaveFileDialog = New SaveFileDialog
            Dim Data As Dictionary(Of String, String) = New Dictionary(Of String, String)
            ' The snapshot is taken before the dialog opens, so it holds the form's values as they
            ' were when the menu item was clicked.
            Data = Recap_donnees()
            dlg.RestoreDirectory = True
            dlg.DefaultExt = "hls"
            dlg.Filter = "Fichier .Hls|*.hls"
            ' Cancelling writes nothing and leaves Nom_fichier as it was, so a later Save still
            ' targets the previous file, if any.
            Dim Result As DialogResult = dlg.ShowDialog()
            If Result = DialogResult.OK Then
                ' Passing False truncates an existing file. Encoding.Default matches the encoding
                ' the Open handler reads with.
                Using SW As New System.IO.StreamWriter(dlg.FileName, False, System.Text.Encoding.Default)
                    ' Nom_fichier is recorded only once the file is open for writing, so later
                    ' Save clicks overwrite this file without asking.
                    Nom_fichier = dlg.FileName

                    For Each Champ In Data
                        ' Each pair becomes one "KEY = value" line. The Open handler reads exactly
                        ' 47 lines and looks values up by key, so line order doesn't matter, but
                        ' every key it reads must appear among the first 47 lines, and no key may
                        ' repeat.
                        SW.WriteLine(Champ.Key + " = " + Champ.Value)
                    Next
                End Using
                MessageBox.Show(Dictio("DOCSAVED"))
            End If
        Catch Ex As Exception

            MessageBox.Show("Erreur : " + Ex.Message)

        End Try

    End Sub


    ''' <summary>
    ''' All 47 lines are read into the dictionary before any control is touched, so a file that
    ''' can't be read leaves the form's values unchanged.
    ''' </summary>
    Private Sub OpenTSMI_Click(sender As Object, e As EventArgs) Handles OpenTSMI.Click
        'Menu ouvrir un fichier voir dans tutos VBnet
        Try
            ' The filter offers only .hls files, which the Save handlers write.
            Dim dlg As OpenFileDialog = New OpenFileDialog
            Dim List As List(Of String()) = New List(Of String())
            Dim Champs As String()
            Dim Data As Dictionary(Of String, String) = New Dictionary(Of String, String)
            dlg.Filter = "Fichier .Hls|*.hls"
            Dim Result As DialogResult = dlg.ShowDialog() 'Ouvrir la fenetre open

            If Result = DialogResult.OK Then    'OK=buton ouvrir

                ' Nom_fichier is updated as soon as the file opens, before any line is read, so it
                ' points at this file even when the read then fails.
                Using SR As New System.IO.StreamReader(dlg.FileName, System.Text.Encoding.Default)
                    'Récupérer nom fichier
                    Nom_fichier = dlg.FileName


                    ' The loop runs 0 to 46, which is 47 lines. A file with fewer lines makes
                    ' ReadLine return Nothing, and the Split then throws.
                    For i = 0 To 46 'Le nombre correspond au nombre de données dans hls (nb data in file.hls +-1)
                        ' A line without "=" gives a one-element array, and Champs(1) then throws.
                        Champs = SR.ReadLine.Split("=")   'Jusqu'à aller chercher toutes les données et...
                        ' Dictionary.Add throws on a repeated key. Any such exception jumps to the
                        ' Catch, which shows a message.
                        Data.Add(Champs(0).Trim, Champs(1).Trim)    '...les organiser sous forme de dictionnaires
                    Next
                End Using

                'Indice de debut d'ouverture
                Langue = Data("LANGUE")
                ' Langue is set before anything else, so the Save handlers' later
                ' Dictionnaire(Langue) lookups use the file's language.
                Affichage_texte(Langue)

                'STEEL GRADE
                If Data("STEEL GRADE") = "235" Then
                    ' A grade value that none of these branches matches leaves the radio buttons
                    ' as they were.
                    RB_S235.Checked = True
                ElseIf Data("STEEL GRADE") = "275" Then
                    RB_S275.Checked = True
                ElseIf Data("STEEL GRADE") = "355" Then
                    RB_S355.Checked = True
                ElseIf Data("STEEL GRADE") = "420" Then
                    RB_S420.Checked = True
                ElseIf Data("STEEL GRADE") = "460" Then
                    RB_S460.Checked = True
                ElseIf Data("STEEL GRADE") = "0" Then
                    RB_SOther.Checked = True
                End If

                ' Fy and Fu are assigned after the grade radio button is set.
                Profile_choisi.Fy = Data("FY")
                Profile_choisi.Fu = Data("FU")

                'EUR STAND
                If Data("EUR STAND") = "10210" Then
                    ' Only these two standard values are recognised. Any other value leaves both
                    ' radio buttons unchanged.
                    RB_EN10210.Checked = True
                ElseIf Data("EUR STAND") = "10219" Then
                    RB_EN10219.Checked = True
                End If

                'HOLLOW SECTION
                If Data("HOLLOW SECTION") = "Circular" Then
                    ' The section shape is matched against the exact strings "Circular",
                    ' "Elliptic", "Rectangular" and "Square". Any other text leaves the shape
                    ' buttons unchanged.
                    RB_CHS.Checked = True
                ElseIf Data("HOLLOW SECTION") = "Elliptic" Then
                    RB_EHS.Checked = True
                ElseIf Data("HOLLOW SECTION") = "Rectangular" Then
                    RB_RHS.Checked = True
                ElseIf Data("HOLLOW SECTION") = "Square" Then
                    RB_SHS.Checked = True
                End If

                'LONGUEUR
                TB_L.Text = Data("LONGUEUR")

                'Section
                Profile_choisi.Section.Hauteur = Data("HAUTEUR")
                ' The section dimensions are written straight into Profile_choisi.Section, not
                ' through text boxes.
                Profile_choisi.Section.Largeur = Data("LARGEUR")
                Profile_choisi.Section.Epaisseur = Data("EPAISSEUR")
                Profile_choisi.Section.Rayon_int = Data("RAYON INT")
                Profile_choisi.Section.Rayon_out = Data("RAYON OUT")

                'Indice de selection d'un profil
                Indicateur_open = 1 'pour ouvrir un d'un fichier

                ' Indicateur_open stays 1 only while the profile selection changes, so code that
                ' reacts to the selection can see the change comes from a file. The saved name
                ' "Customed profile" maps to list index 0, and any other name is selected by
                ' matching the item.
                If Data("SECTION") = "Customed profile" Then
                    LB_Profile.SelectedIndex = 0
                Else
                    LB_Profile.SelectedItem = Data("SECTION") 'selectionne le profil courant
                End If
                ' The flag is put back to 0 so that later selections by the user are not treated
                ' as coming from a file.
                Indicateur_open = 0

                ' Setting each Text fires the matching TextChanged handler above, which swaps the
                ' separator, stores the value in Poutre and calls Onglet_res_mode_brouillard. A
                ' file written with either "." or "," therefore loads the same value.
                TB_GammaGsup.Text = Data("GAMMA G SUP")
                TB_GammaGinf.Text = Data("GAMMA G INF")
                TB_GammaQ.Text = Data("GAMMA Q")
                TB_Psi01.Text = Data("PSI01")
                TB_Psi02.Text = Data("PSI02")
                TB_GammaM0.Text = Data("GAMMA M0")
                TB_GammaM1.Text = Data("GAMMA M1")
                ' Axial efforts are copied as they are, with no checkbox to tick.
                TB_GAxialEffort.Text = Data("G AXIAL EFFORT")

                ' Only the non-zero loads below are ticked, so every load of the current study goes
                ' first; unticking also sets its value to 0.
                For Each CB In {CB_GyyDisLoad, CB_GyyPointLoad, CB_GyyEndMoments, CB_GzzDisLoad, CB_GzzPointLoad, CB_GzzEndMoments, CB_Q1yyDisLoad, CB_Q1yyPointLoad, CB_Q1yyEndMoments, CB_Q1zzDisLoad, CB_Q1zzPointLoad, CB_Q1zzEndMoments, CB_Q2yyDisLoad, CB_Q2yyPointLoad, CB_Q2yyEndMoments, CB_Q2zzDisLoad, CB_Q2zzPointLoad, CB_Q2zzEndMoments}
                    CB.Checked = False
                Next

                'Cases à cocher au click
                If IsNumeric(Data("GYY DIS LOAD")) Then
                    ' A value of 0, or text that IsNumeric rejects, leaves this load unticked as
                    ' the reset loop left it. Only a non-zero number ticks the box and fills the
                    ' text box.
                    If Convert.ToDouble(Data("GYY DIS LOAD")) <> 0 Then
                        CB_GyyDisLoad.Checked = True
                        TB_GyyDisLoad.Text = Data("GYY DIS LOAD")
                    End If
                End If

                If IsNumeric(Data("GYY POINT LOAD")) Then
                    If Convert.ToDouble(Data("GYY POINT LOAD")) <> 0 Then
                        CB_GyyPointLoad.Checked = True
                        TB_GyyPointLoad.Text = Data("GYY POINT LOAD")
                    End If
                End If

                If IsNumeric(Data("GYY ML")) Then
                    If Convert.ToDouble(Data("GYY ML")) <> 0 Then
                        ' Both end moments share one checkbox, so it is ticked if either one is
                        ' non-zero. With ML = 5 and MR = 0, the box is ticked and TB_GyyMl shows
                        ' "5", while this code doesn't touch TB_GyyMr.
                        CB_GyyEndMoments.Checked = True
                        TB_GyyMl.Text = Data("GYY ML")
                    End If
                End If

                If IsNumeric(Data("GYY MR")) Then
                    If Convert.ToDouble(Data("GYY MR")) <> 0 Then
                        ' This repeats the tick for MR. Ticking a box that is already ticked, when
                        ' ML was also non-zero, changes nothing.
                        CB_GyyEndMoments.Checked = True
                        TB_GyyMr.Text = Data("GYY MR")
                    End If
                End If

                If IsNumeric(Data("GZZ DIS LOAD")) Then
                    If Convert.ToDouble(Data("GZZ DIS LOAD")) <> 0 Then
                        CB_GzzDisLoad.Checked = True
                        TB_GzzDisLoad.Text = Data("GZZ DIS LOAD")
                    End If
                End If

                If IsNumeric(Data("GZZ POINT LOAD")) Then
                    If Convert.ToDouble(Data("GZZ POINT LOAD")) <> 0 Then
                        CB_GzzPointLoad.Checked = True
                        TB_GzzPointLoad.Text = Data("GZZ POINT LOAD")
                    End If
                End If


                If IsNumeric(Data("GZZ ML")) Then
                    If Convert.ToDouble(Data("GZZ ML")) <> 0 Then
                        ' The Gzz end moments share CB_GzzEndMoments in the same way as the Gyy
                        ' pair.
                        CB_GzzEndMoments.Checked = True
                        TB_GzzMl.Text = Data("GZZ ML")
                    End If
                End If

                If IsNumeric(Data("GZZ MR")) Then
                    If Convert.ToDouble(Data("GZZ MR")) <> 0 Then
                        CB_GzzEndMoments.Checked = True
                        TB_GzzMr.Text = Data("GZZ MR")
                    End If
                End If

                ' Like the permanent axial effort, the Q1 axial effort is copied without any
                ' checkbox.
                TB_Q1AxialEffort.Text = Data("Q1 AXIAL EFFORT")

                ' The Q1 loads follow the same rule as the G loads: only non-zero numeric values
                ' tick their box and fill their text box.
                If IsNumeric(Data("Q1YY DIS LOAD")) Then
                    If Convert.ToDouble(Data("Q1YY DIS LOAD")) <> 0 Then
                        CB_Q1yyDisLoad.Checked = True
                        TB_Q1yyDisLoad.Text = Data("Q1YY DIS LOAD")
                    End If
                End If

                If IsNumeric(Data("Q1YY POINT LOAD")) Then
                    If Convert.ToDouble(Data("Q1YY POINT LOAD")) <> 0 Then
                        CB_Q1yyPointLoad.Checked = True
                        TB_Q1yyPointLoad.Text = Data("Q1YY POINT LOAD")
                    End If
                End If

                If IsNumeric(Data("Q1YY ML")) Then
                    If Convert.ToDouble(Data("Q1YY ML")) <> 0 Then
                        ' Q1yy ML and MR share CB_Q1yyEndMoments, so the box is ticked if either
                        ' value is non-zero.
                        CB_Q1yyEndMoments.Checked = True
                        TB_Q1yyMl.Text = Data("Q1YY ML")
                    End If
                End If

                If IsNumeric(Data("Q1YY MR")) Then
                    If Convert.ToDouble(Data("Q1YY MR")) <> 0 Then
                        CB_Q1yyEndMoments.Checked = True
                        TB_Q1yyMr.Text = Data("Q1YY MR")
                    End If
                End If

                If IsNumeric(Data("Q1ZZ DIS LOAD")) Then
                    If Convert.ToDouble(Data("Q1ZZ DIS LOAD")) <> 0 Then
                        CB_Q1zzDisLoad.Checked = True
                        TB_Q1zzDisLoad.Text = Data("Q1ZZ DIS LOAD")
                    End If
                End If

                If IsNumeric(Data("Q1ZZ POINT LOAD")) Then
                    If Convert.ToDouble(Data("Q1ZZ POINT LOAD")) <> 0 Then
                        CB_Q1zzPointLoad.Checked = True
                        TB_Q1zzPointLoad.Text = Data("Q1ZZ POINT LOAD")
                    End If
                End If

                If IsNumeric(Data("Q1ZZ ML")) Then
                    If Convert.ToDouble(Data("Q1ZZ ML")) <> 0 Then
                        ' Q1zz ML and MR likewise share CB_Q1zzEndMoments.
                        CB_Q1zzEndMoments.Checked = True
                        TB_Q1zzMl.Text = Data("Q1ZZ ML")
                    End If
                End If

                If IsNumeric(Data("Q1ZZ MR")) Then
                    If Convert.ToDouble(Data("Q1ZZ MR")) <> 0 Then
                        CB_Q1zzEndMoments.Checked = True
                        TB_Q1zzMr.Text = Data("Q1ZZ MR")
                    End If
                End If

                ' The Q2 axial effort is copied as it is, and the Q2 loads below follow the same
                ' non-zero rule.
                TB_Q2AxialEffort.Text = Data("Q2 AXIAL EFFORT")

                If IsNumeric(Data("Q2YY DIS LOAD")) Then
                    If Convert.ToDouble(Data("Q2YY DIS LOAD")) <> 0 Then
                        CB_Q2yyDisLoad.Checked = True
                        TB_Q2yyDisLoad.Text = Data("Q2YY DIS LOAD")
                    End If
                End If

                If IsNumeric(Data("Q2YY POINT LOAD")) Then
                    If Convert.ToDouble(Data("Q2YY POINT LOAD")) <> 0 Then
                        CB_Q2yyPointLoad.Checked = True
                        TB_Q2yyPointLoad.Text = Data("Q2YY POINT LOAD")
                    End If
                End If

                If IsNumeric(Data("Q2YY ML")) Then
                    If Convert.ToDouble(Data("Q2YY ML")) <> 0 Then
                        ' Q2yy ML and MR share CB_Q2yyEndMoments.
                        CB_Q2yyEndMoments.Checked = True
                        TB_Q2yyMl.Text = Data("Q2YY ML")
                    End If
                End If

                If IsNumeric(Data("Q2YY MR")) Then
                    If Convert.ToDouble(Data("Q2YY MR")) <> 0 Then
                        CB_Q2yyEndMoments.Checked = True
                        TB_Q2yyMr.Text = Data("Q2YY MR")
                    End If
                End If

                If IsNumeric(Data("Q2ZZ DIS LOAD")) Then
                    If Convert.ToDouble(Data("Q2ZZ DIS LOAD")) <> 0 Then
                        CB_Q2zzDisLoad.Checked = True
                        TB_Q2zzDisLoad.Text = Data("Q2ZZ DIS LOAD")
                    End If
                End If

                If IsNumeric(Data("Q2ZZ POINT LOAD")) Then
                    If Convert.ToDouble(Data("Q2ZZ POINT LOAD")) <> 0 Then
                        CB_Q2zzPointLoad.Checked = True
                        ' Setting this text fires TB_Q2zzPointLoad_TextChanged above, which also
                        ' redraws PB_Q2zz. The same happens for TB_Q2zzMl and TB_Q2zzMr below.
                        TB_Q2zzPointLoad.Text = Data("Q2ZZ POINT LOAD")
                    End If
                End If

                If IsNumeric(Data("Q2ZZ ML")) Then
                    If Convert.ToDouble(Data("Q2ZZ ML")) <> 0 Then
                        CB_Q2zzEndMoments.Checked = True
                        TB_Q2zzMl.Text = Data("Q2ZZ ML")
                    End If
                End If

                If IsNumeric(Data("Q2ZZ MR")) Then
                    If Convert.ToDouble(Data("Q2ZZ MR")) <> 0 Then
                        CB_Q2zzEndMoments.Checked = True
                        TB_Q2zzMr.Text = Data("Q2ZZ MR")
                    End If
                End If

            End If

        Catch ex As Exception

            ' Any failure, whether reading, converting or looking up a key the file lacks, ends
            ' here. Controls already set before the failure keep their new values.
            MessageBox.Show("Erreur : " + ex.Message)

        End Try

    End Sub


    ''' <summary>
    ''' Save writes straight to Nom_fichier and falls back to Save As when no file has been chosen
    ''' yet.
    ''' </summary>
    Private Sub SaveTSMI_Click(sender As Object, e As EventArgs) Handles SaveTSMI.Click
        Dim Dictio As Dictionary(Of String, String) = Dictionnaire(Langue)

        Try
            ' In Visual Basic, comparing a String with Nothing using = is also true for "", so an
            ' empty name goes to Save As too.
            If Nom_fichier = Nothing Then
                ' The same sender and event args are passed on, so Save As runs exactly as if its
                ' own menu item had been clicked.
                SaveAsTSMI_Click(sender, e)

            Else

                Dim Data As Dictionary(Of String, String) = New Dictionary(Of String, String)
                ' The snapshot comes from Recap_donnees, just as in Save As, so both save paths
                ' write the same set of keys.
                Data = Recap_donnees()

                ' This overwrites the file without a dialog or a confirmation prompt, using the
                ' same encoding that Open reads with.
                Using SW As New System.IO.StreamWriter(Nom_fichier, False, System.Text.Encoding.Default)

                    For Each Champ In Data
                        SW.WriteLine(Champ.Key + " = " + Champ.Value)
                    Next

                End Using

                ' The confirmation text comes from the language dictionary fetched at the top of
                ' the handler.
                MessageBox.Show(Dictio("DOCSAVED"))

            End If

        Catch Ex As Exception

            ' Any failure to write, such as a file or folder the user may not write to, is shown.
            MessageBox.Show("Erreur : " + Ex.Message)

        End Try

    End Sub
End Class
