''' <summary>
''' ➢ Objectif   : 
''' La classe représentant la fenetre de définition de profils in situ
''' </summary>
Public Class Profile_Creator

    ''' <summary>
    ''' Dictionnaire langue
    ''' </summary>
    Dim DIC As Dictionary(Of String, String) = Mod_Dico.Dictionnaire(Mod_Declaration.Langue)
    ''' <summary>
    ''' Fills the dialog from Profile_choisi: captions come from the language dictionary, and the
    ''' shape name HS decides which picture is shown and which of the five input rows are used. The
    ''' field each row holds must match the order B_Validate_Click reads them back in.
    ''' </summary>
    Private Sub Profile_Creator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Donne le nom des labels et groupebox
        Me.GB_Par.Text = DIC("PARAMETERS")
        Me.L_SteelGrade.Text = DIC("STEELGRADE")
        ' The grade is shown with an "S" prefix; for example, a Nuance of 355 gives "S355". The
        ' standard below gets an "EN" prefix in the same way.
        Me.TB_SteelGrade.Text = "S" + Convert.ToString(Profile_choisi.Nuance)
        Me.L_EurStand.Text = DIC("EURSTAND")
        Me.TB_EurStand.Text = "EN" + Convert.ToString(Profile_choisi.Norme)
        Me.TB_Section.Text = Profile_choisi.HS

        ' The 8.5 pt font is for normal caption text and the 6 pt font is for the subscript
        ' letters of the radius captions.
        Dim RTBFont11 As New Font("Arial", 8.5, FontStyle.Regular)
        Dim RTBFont2 As New Font("Arial", 6, FontStyle.Regular)

        ' Crée la région de rentrage de profil
        Me.GB_Geochar.Text = DIC("GEOCHAR")
        ' HS is compared case-sensitively against four fixed names. A value matching none leaves
        ' the picture, box size and rows as they were in the designer.
        If Profile_choisi.HS = "Rectangular" Then
            ' The whole file is read into memory and the image is decoded from that byte copy. If
            ' the file is missing from Path_WorkRep, this throws during Load.
            Me.PictureBox.Image() = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(Path_WorkRep & "\Rectangular.png")))
            ' Height 164 fits five rows; the other shapes use 135 (four rows), 80 (two) and 110
            ' (three).
            Me.GB_Geochar.Size = New System.Drawing.Size(241, 164)

            Me.L_1.Text = DIC("EXTHEIGHT")
            Me.TB_1.Text = Profile_choisi.Section.Hauteur
            Me.L_2.Text = DIC("EXTWIDTH")
            Me.TB_2.Text = Profile_choisi.Section.Largeur

            ' Rows 3 to 5 use rich text boxes rather than labels so that a caption can mix fonts
            ' and baselines. Clearing Text first puts the caret at the start, so each SelectedText
            ' below is appended with the format set just before it.
            Me.RTB_3.Visible = True
            Me.RTB_3.Text = String.Empty
            Me.RTB_3.SelectionFont = RTBFont11
            Me.RTB_3.SelectionCharOffset = 0
            Me.RTB_3.SelectedText = DIC("TCHICKNESS")

            Me.TB_3.Enabled = True
            Me.TB_3.Visible = True
            Me.TB_3.Text = Profile_choisi.Section.Epaisseur

            Me.RTB_4.Visible = True
            Me.RTB_4.Text = String.Empty
            Me.RTB_4.SelectionFont = RTBFont11
            Me.RTB_4.SelectionCharOffset = 0
            Me.RTB_4.SelectedText = DIC("CORINTRADIUS") + " r"
            ' The smaller font with an offset of -3 draws the "i" as a subscript, giving "r" with
            ' a lowered "i".
            Me.RTB_4.SelectionFont = RTBFont2
            Me.RTB_4.SelectionCharOffset = -3
            Me.RTB_4.SelectedText = "i"
            ' Font and offset are set back before " (mm)"; otherwise the unit would also be drawn
            ' as a subscript.
            Me.RTB_4.SelectionFont = RTBFont11
            Me.RTB_4.SelectionCharOffset = 0
            Me.RTB_4.SelectedText = " (mm)"

            Me.TB_4.Enabled = True
            Me.TB_4.Visible = True
            Me.TB_4.Text = Profile_choisi.Section.Rayon_int

            Me.RTB_5.Visible = True
            Me.RTB_5.Text = String.Empty
            Me.RTB_5.SelectionFont = RTBFont11
            Me.RTB_5.SelectionCharOffset = 0

            Me.RTB_5.SelectedText = DIC("COROUTRADIUS") + " r"
            Me.RTB_5.SelectionFont = RTBFont2
            Me.RTB_5.SelectionCharOffset = -3
            Me.RTB_5.SelectedText = "o"
            Me.RTB_5.SelectionFont = RTBFont11
            Me.RTB_5.SelectionCharOffset = 0
            Me.RTB_5.SelectedText = " (mm)"

            Me.TB_5.Enabled = True
            Me.TB_5.Visible = True
            Me.TB_5.Text = Profile_choisi.Section.Rayon_out

        ElseIf Profile_choisi.HS = "Square" Then
            Me.PictureBox.Image() = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(Path_WorkRep & "\Square.png")))
            Me.GB_Geochar.Size = New System.Drawing.Size(241, 135)

            ' A square has one outer dimension, shown as a width but loaded from Hauteur; Validate
            ' writes TB_1 back to both Hauteur and Largeur.
            Me.L_1.Text = DIC("EXTWIDTH")
            Me.TB_1.Text = Profile_choisi.Section.Hauteur
            Me.L_2.Text = DIC("TCHICKNESS")
            Me.TB_2.Text = Profile_choisi.Section.Epaisseur

            Me.RTB_3.Visible = True
            Me.RTB_3.Text = String.Empty
            Me.RTB_3.SelectionFont = RTBFont11
            Me.RTB_3.SelectionCharOffset = 0
            Me.RTB_3.SelectedText = DIC("CORINTRADIUS") + " r"
            Me.RTB_3.SelectionFont = RTBFont2
            Me.RTB_3.SelectionCharOffset = -3
            Me.RTB_3.SelectedText = "i"
            Me.RTB_3.SelectionFont = RTBFont11
            Me.RTB_3.SelectionCharOffset = 0
            Me.RTB_3.SelectedText = " (mm)"

            Me.TB_3.Enabled = True
            Me.TB_3.Visible = True
            Me.TB_3.Text = Profile_choisi.Section.Rayon_int

            Me.RTB_4.Visible = True
            Me.RTB_4.Text = String.Empty
            Me.RTB_4.SelectionFont = RTBFont11
            Me.RTB_4.SelectionCharOffset = 0
            Me.RTB_4.SelectedText = DIC("COROUTRADIUS") + " r"
            Me.RTB_4.SelectionFont = RTBFont2
            Me.RTB_4.SelectionCharOffset = -3
            Me.RTB_4.SelectedText = "o"
            Me.RTB_4.SelectionFont = RTBFont11
            Me.RTB_4.SelectionCharOffset = 0
            Me.RTB_4.SelectedText = " (mm)"

            Me.TB_4.Enabled = True
            Me.TB_4.Visible = True
            Me.TB_4.Text = Profile_choisi.Section.Rayon_out

            ' A square uses only four rows, so row 5 is hidden and disabled.
            Me.RTB_5.Visible = False
            Me.TB_5.Enabled = False
            Me.TB_5.Visible = False

        ElseIf Profile_choisi.HS = "Circular" Then
            Me.PictureBox.Image() = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(Path_WorkRep & "\Circular.png")))
            Me.GB_Geochar.Size = New System.Drawing.Size(241, 80)

            ' For a circle, TB_1 holds the diameter, which Validate stores in both Hauteur and
            ' Largeur.
            Me.L_1.Text = DIC("EXTDIAM")
            Me.TB_1.Text = Profile_choisi.Section.Hauteur
            Me.L_2.Text = DIC("TCHICKNESS")
            Me.TB_2.Text = Profile_choisi.Section.Epaisseur

            Me.RTB_3.Visible = False
            Me.TB_3.Enabled = False
            Me.TB_3.Visible = False

            Me.RTB_4.Visible = False
            Me.TB_4.Enabled = False
            Me.TB_4.Visible = False

            Me.RTB_5.Visible = False
            Me.TB_5.Enabled = False
            Me.TB_5.Visible = False

        ElseIf Profile_choisi.HS = "Elliptic" Then
            Me.PictureBox.Image() = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(Path_WorkRep & "\Elliptic.png")))
            Me.GB_Geochar.Size = New System.Drawing.Size(241, 110)

            Me.L_1.Text = DIC("EXTHEIGHT")
            Me.TB_1.Text = Profile_choisi.Section.Hauteur
            Me.L_2.Text = DIC("EXTWIDTH")
            Me.TB_2.Text = Profile_choisi.Section.Largeur

            Me.RTB_3.Visible = True
            Me.RTB_3.Text = String.Empty
            Me.RTB_3.SelectionFont = RTBFont11
            Me.RTB_3.SelectionCharOffset = 0
            Me.RTB_3.SelectedText = DIC("TCHICKNESS")
            Me.TB_3.Enabled = True
            Me.TB_3.Visible = True
            Me.TB_3.Text = Profile_choisi.Section.Epaisseur

            Me.RTB_4.Visible = False
            Me.TB_4.Enabled = False
            Me.TB_4.Visible = False

            Me.RTB_5.Visible = False
            Me.TB_5.Enabled = False
            Me.TB_5.Visible = False

        End If

        Me.B_Validate.Text = DIC("VALIDATE")
        Me.B_Cancel.Text = DIC("CANCEL")

    End Sub

    ''' <summary>
    ''' Writes the text boxes back into Profile_choisi.Section, using the same row-to-field mapping
    ''' per shape that Load used.
    ''' </summary>
    Private Sub B_Validate_Click(sender As Object, e As EventArgs) Handles B_Validate.Click
        ' If an assignment throws, the section gets its values back, the error is shown and the
        ' dialog stays open.
        Dim Avant As New Cla_Section(Profile_choisi.Section)
        Try
            ' The name is set first, so a custom section is marked as such before any dimension
            ' changes. On error, the restore below undoes this too.
            Profile_choisi.Section.Nom = "Customed profile"
            ' Row 1 feeds Hauteur for every shape; the branches below only add the fields that
            ' differ.
            Profile_choisi.Section.Hauteur = TB_1.Text

            If Profile_choisi.HS = "Rectangular" Then
                Profile_choisi.Section.Largeur = TB_2.Text
                Profile_choisi.Section.Epaisseur = TB_3.Text
                Profile_choisi.Section.Rayon_int = TB_4.Text
                Profile_choisi.Section.Rayon_out = TB_5.Text

            ElseIf Profile_choisi.HS = "Square" Then
                ' For a square, the single outer size in TB_1 is stored as both height and width,
                ' so the rows shift up by one compared with a rectangle.
                Profile_choisi.Section.Largeur = TB_1.Text
                Profile_choisi.Section.Epaisseur = TB_2.Text
                Profile_choisi.Section.Rayon_int = TB_3.Text
                Profile_choisi.Section.Rayon_out = TB_4.Text

            ElseIf Profile_choisi.HS = "Circular" Then
                Profile_choisi.Section.Largeur = TB_1.Text
                Profile_choisi.Section.Epaisseur = TB_2.Text


            ElseIf Profile_choisi.HS = "Elliptic" Then
                ' An ellipse uses the same first three rows as a rectangle but has no corner
                ' radii.
                Profile_choisi.Section.Largeur = TB_2.Text
                Profile_choisi.Section.Epaisseur = TB_3.Text
            End If

        Catch ex As Exception
            ' Puts back the section built before the edits, so a failure partway through does not
            ' leave some fields changed.
            Profile_choisi.Section = Avant
            MessageBox.Show("Erreur : " + ex.Message)
            ' Leaving here skips Close, so the dialog stays open and the user can correct the
            ' entry.
            Exit Sub
        End Try

        ' Reached only when every assignment succeeded.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes without reading any text box, so the section is left as it was when the dialog
    ''' opened.
    ''' </summary>
    Private Sub B_Cancel_Click(sender As Object, e As EventArgs) Handles B_Cancel.Click

        Me.Close()

    End Sub

End Class
