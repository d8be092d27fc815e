''' <summary>
''' The calculation sheet: keeps the lines that Mod_CalculationSheet writes, page by page, and draws
''' a page with GDI+ on the preview or on the printer. The text of a page is a grid of 100 columns
''' between the side margins; heights are counted in lines.
''' </summary>
Public Class Cla_CalculationSheet

    ''' <summary>
    ''' Ratio of page height to page width; InitialisationAffichage multiplies the drawing width by
    ''' it, so the page keeps its shape at any width.
    ''' </summary>
    Const RAPPORTA4 As Double = 1.4142857142857144
    ' Lines on a page beside the body: two header lines and one footer line.
    Const LIGNES_ENTETE As Integer = 2
    ''' <summary>
    ''' With MAXLIGNEPPAG and 2 * MargeHaut, these make up the full page height in lines in
    ''' InitialisationAffichage.
    ''' </summary>
    Const LIGNES_PIED As Integer = 1

    ''' <summary>
    ''' Counters of the three title levels. InitialisationTitres resets them to 0 and
    ''' GetNumerotationTitre reads them; Clear leaves them as they are.
    ''' </summary>
    Public IndTitre(2) As Integer
    Public EntetePrincipal As String = ""
    Public EnteteSecond As String = ""
    ''' <summary>
    ''' When True, page 0 is drawn without the two header lines and their rule; Clear sets it back
    ''' to False.
    ''' </summary>
    Public lPageGarde As Boolean

    ''' <summary>
    ''' One list of text lines per page, in page order; the leading markup of each line picks how
    ''' DessinePage lays it out.
    ''' </summary>
    Private ReadOnly Pages As New List(Of List(Of String))
    Private ReadOnly NomPolice As String
    Private ReadOnly Interligne As Single
    Private ReadOnly MargeGauche As Integer
    Private ReadOnly MargeHaut As Integer

    ''' <summary>
    ''' Drawing metrics set by InitialisationAffichage; the two fonts are rebuilt there and freed by
    ''' LiberePolices.
    ''' </summary>
    Private LargeurPage As Single
    Private HauteurPage As Single
    Private HauteurLigne As Single
    Private LargeurColonne As Single
    Private PoliceTexte As Font
    Private PolicePetite As Font

    ''' <summary>
    ''' MargeGauche is counted in text columns and MargeHaut in lines, each on both sides of the
    ''' page; interligne divides the line height to give the font size.
    ''' </summary>
    Public Sub New(fontName As String, interligne As Single, margeGauche As Integer, margeHaut As Integer)
        NomPolice = fontName
        Me.Interligne = interligne
        Me.MargeGauche = margeGauche
        Me.MargeHaut = margeHaut
    End Sub

    Public ReadOnly Property NombrePages As Integer
        Get
            Return Pages.Count
        End Get
    End Property

    ''' <summary>
    ''' Only the pages and the cover-page flag are reset; headers and title counters keep their
    ''' values.
    ''' </summary>
    Public Sub Clear()
        Pages.Clear()
        lPageGarde = False
    End Sub

    Public Sub InitialisationTitres()
        For i As Integer = 0 To 2
            IndTitre(i) = 0
        Next
    End Sub

    ''' <summary>
    ''' Joins the first niveau counters with dots, e.g. IndTitre = {2, 1, 0} and niveau 2 give
    ''' "2.1"; niveau 0 gives an empty string.
    ''' </summary>
    Public Function GetNumerotationTitre(niveau As Integer) As String
        Dim numeros As New List(Of String)
        For i As Integer = 0 To niveau - 1
            numeros.Add(IndTitre(i).ToString)
        Next
        Return String.Join(".", numeros)
    End Function

    ''' <summary>
    ''' Lines go to the last page; the first call on an empty sheet creates page 0.
    ''' </summary>
    Public Sub AddLigneInRapport(ligne As String)
        If Pages.Count = 0 Then Pages.Add(New List(Of String))
        Pages(Pages.Count - 1).Add(ligne)
    End Sub

    Public Sub SauteLigne()
        AddLigneInRapport("")
    End Sub

    ''' <summary>
    ''' On an empty sheet this creates page 0 itself, so no blank page comes before the first line.
    ''' </summary>
    Public Sub SautePage()
        Pages.Add(New List(Of String))
    End Sub

    ''' <summary>
    ''' VB names ignore case, so the parameter pages hides the field Pages, which is why the loops
    ''' go through Me.Pages.
    ''' </summary>
    Public Sub GetTitles(ByRef titres() As String, ByRef niveaux() As Integer, ByRef pages() As Integer, ByRef max As Integer)
        Dim lTitres As New List(Of String), lNiveaux As New List(Of Integer), lPages As New List(Of Integer)
        For p As Integer = 0 To Me.Pages.Count - 1
            For Each ligne In Me.Pages(p)
                ' A heading is "\W0", a level digit, then the text, e.g. "\W02Loads" gives level 2
                ' and title "Loads" on 0-based page p; Val gives 0 when the fourth character is
                ' not a digit.
                If ligne.StartsWith("\W0") AndAlso ligne.Length > 3 Then
                    lNiveaux.Add(Val(ligne.Substring(3, 1)))
                    lTitres.Add(ligne.Substring(4))
                    lPages.Add(p)
                End If
            Next
        Next
        titres = lTitres.ToArray
        niveaux = lNiveaux.ToArray
        pages = lPages.ToArray
        max = lTitres.Count
    End Sub

    ''' <summary>
    ''' Line height splits the page height into MAXLIGNEPPAG body lines, the header and footer lines
    ''' and both top margins; column width splits the width into 100 columns plus both side margins,
    ''' e.g. width 840 and MargeGauche 10 give 7 per column.
    ''' </summary>
    Public Sub InitialisationAffichage(g As Graphics, largeur As Single)
        LargeurPage = largeur
        HauteurPage = CSng(largeur * RAPPORTA4)
        HauteurLigne = HauteurPage / (MAXLIGNEPPAG + LIGNES_ENTETE + LIGNES_PIED + 2 * MargeHaut)
        LargeurColonne = largeur / (100 + 2 * MargeGauche)
        ' The old fonts are freed before new ones are made, because this runs again whenever the
        ' drawing width changes.
        LiberePolices()
        ' GraphicsUnit.World makes the font size follow the line height in drawing units; the
        ' small font for indexes and exponents is 70 % of it.
        PoliceTexte = New Font(NomPolice, HauteurLigne / Interligne, FontStyle.Regular, GraphicsUnit.World)
        PolicePetite = New Font(NomPolice, 0.7! * HauteurLigne / Interligne, FontStyle.Regular, GraphicsUnit.World)
    End Sub

    ''' <summary>
    ''' The metrics check comes before the index check, so a call with an index out of range may
    ''' still rebuild the fonts; with deuxPages the next page, if any, is drawn one page height
    ''' lower.
    ''' </summary>
    Public Sub DrawPage(indPage As Integer, deuxPages As Boolean, g As Graphics, brush As Brush, impression As Boolean, premierePage As Boolean, largeur As Single, hauteur As Single, yTop As Double)
        If premierePage OrElse PoliceTexte Is Nothing OrElse largeur <> LargeurPage Then InitialisationAffichage(g, largeur)
        If indPage < 0 OrElse indPage >= Pages.Count Then Exit Sub
        DessinePage(indPage, g, brush, impression, CSng(yTop))
        If deuxPages AndAlso indPage + 1 < Pages.Count Then DessinePage(indPage + 1, g, brush, impression, CSng(yTop) + HauteurPage)
    End Sub

    Public Sub Dispose()
        LiberePolices()
    End Sub

    Private Sub LiberePolices()
        If PoliceTexte IsNot Nothing Then PoliceTexte.Dispose()
        If PolicePetite IsNot Nothing Then PolicePetite.Dispose()
        PoliceTexte = Nothing
        PolicePetite = Nothing
    End Sub

    ''' <summary>
    ''' x of a column of the text grid.
    ''' </summary>
    Private Function Colonne(col As Single) As Single
        ' Converts a column of the 100-column grid to x, counting the left margin, e.g.
        ' MargeGauche 10, column width 7 and col 50 give 420.
        Return (MargeGauche + col) * LargeurColonne
    End Function

    Private Sub DessinePage(indPage As Integer, g As Graphics, brush As Brush, impression As Boolean, y0 As Single)
        ' The white sheet and its grey frame are drawn only on screen, not when printing.
        If Not impression Then
            g.FillRectangle(Brushes.White, 0, y0, LargeurPage - 1, HauteurPage - 1)
            g.DrawRectangle(Pens.Gray, 0, y0, LargeurPage - 1, HauteurPage - 1)
        End If

        Dim y As Single = y0 + MargeHaut * HauteurLigne
        If Not (indPage = 0 AndAlso lPageGarde) Then
            g.DrawString(EntetePrincipal, PoliceTexte, brush, Colonne(0), y)
            g.DrawString(EnteteSecond, PoliceTexte, brush, Colonne(0), y + HauteurLigne)
            g.DrawLine(Pens.Gray, Colonne(0), y + 2 * HauteurLigne - 2, Colonne(100), y + 2 * HauteurLigne - 2)
        End If
        ' The body starts two lines lower even on a cover page, so body lines sit at the same
        ' height on every page.
        y += LIGNES_ENTETE * HauteurLigne

        ' Table state carried from line to line: \TABLEAU sets the left column, each LTAB row sets
        ' its height and resets the cell cursor, and the CELL lines after it advance the cursor by
        ' their widths.
        Dim gaucheTableau As Single = 0, hauteurRangee As Single = 0, xCellule As Single = 0
        Dim blancAvant As Boolean = False
        For Each ligne In Pages(indPage)
            Dim mots() As String = ligne.Split(" "c)
            ' Heights follow the counts of Mod_CalculationSheet, which go by MAXLIGNEPPAG: a title's
            ' count holds the blank line written before it, an image's holds its 1.5-line caption, and
            ' a row's is that of InitialiseLigne.
            If blancAvant AndAlso (ligne.StartsWith("\TI") OrElse ligne.StartsWith("\W0")) Then y -= HauteurLigne
            ' Set after the test, so it always describes the previous line.
            blancAvant = ligne = ""
            If ligne.StartsWith("\TABLEAU") Then
                gaucheTableau = CSng(Val(mots(1)))
            ElseIf ligne.StartsWith("LTAB ") Then
                ' A row of n lines is drawn n - 0.2 lines high but at least 1.2, e.g. 3 gives 2.8
                ' and 1 gives 1.2; y moves to the row's bottom, so cells are drawn from y -
                ' hauteurRangee.
                hauteurRangee = Math.Max(CSng(mots(2)) - 0.2!, 1.2!) * HauteurLigne
                xCellule = gaucheTableau
                y += hauteurRangee
            ElseIf ligne.StartsWith("CELL ") OrElse ligne.StartsWith("CELF ") Then
                Dim largeurCellule As Single = CSng(mots(1))
                ' Cell fields are the width in columns, the border flags and the text placement,
                ' then the text after " :"; CELF cells get a grey background.
                Dim texte As String = ligne.Substring(ligne.IndexOf(" :") + 2)
                DessineCellule(g, brush, Colonne(xCellule), y - hauteurRangee, largeurCellule * LargeurColonne, hauteurRangee, CInt(mots(2)), CInt(mots(3)), ligne.StartsWith("CELF"), texte)
                xCellule += largeurCellule
            ElseIf ligne = "\ETA" Then
            ElseIf ligne.StartsWith("\L") Then
                ' A \L line is a caption: the two digits after \L give its centre column and the
                ' text after the first space is drawn in italics; it takes 1.5 lines.
                Using police As New Font(PoliceTexte, FontStyle.Italic)
                    Dim texte As String = ligne.Substring(ligne.IndexOf(" ") + 1)
                    Dim centre As Single = Colonne(CSng(Val(ligne.Substring(2, 2))))
                    g.DrawString(texte, police, brush, centre - g.MeasureString(texte, police).Width / 2, y + 0.25! * HauteurLigne)
                End Using
                y += 1.5! * HauteurLigne
            ElseIf ligne.StartsWith("\TI") Then
                Dim niveau As Integer = CInt(Val(ligne.Substring(3, 1)))
                ' Level 0 titles take 5 lines with a 2-line font, other levels 2.5 lines with a
                ' 1.25-line font; the text is centred on column 50 and vertically within that
                ' height.
                Dim hauteur As Single = If(niveau = 0, 5, 2.5!) * HauteurLigne
                Using police As New Font(NomPolice, hauteur / If(niveau = 0, 2.5!, 2), FontStyle.Bold, GraphicsUnit.World)
                    Dim texte As String = ligne.Substring(4).TrimStart
                    g.DrawString(texte, police, brush, Colonne(50) - g.MeasureString(texte, police).Width / 2, y + (hauteur - police.GetHeight(g)) / 2)
                End Using
                y += hauteur
            ElseIf ligne.StartsWith("\W0") Then
                Dim niveau As Integer = CInt(Val(ligne.Substring(3, 1)))
                ' Level n takes 1.6 + 1/n lines with a font 1 + 0.6/n times the text size, e.g.
                ' 2.6 lines and 1.6 times for level 1, 2.1 lines and 1.3 times for level 2; the
                ' text sits at the bottom and is indented 4 * (n - 1) columns.
                Dim hauteur As Single = (1.6! + 1.0! / niveau) * HauteurLigne
                Using police As New Font(NomPolice, (1 + 0.6! / niveau) * PoliceTexte.Size, FontStyle.Bold, GraphicsUnit.World)
                    g.DrawString(ligne.Substring(4), police, brush, Colonne(4 * (niveau - 1)), y + hauteur - police.GetHeight(g))
                End Using
                y += hauteur
            ElseIf ligne.StartsWith("\IMG ") Then
                ' Fields: 1 the figure keyword, 3 the width in columns, 4 the height in lines
                ' including the 1.5-line caption, 5 "CADRE" for a black frame; e.g. a height of 20
                ' gives 18.5 lines of figure, centred on column 50.
                Dim largeurImage As Single = CSng(mots(3)) * LargeurColonne
                Dim hauteurImage As Single = (CSng(mots(4)) - 1.5!) * HauteurLigne
                Dim gauche As Single = Colonne(50) - largeurImage / 2
                DessineFigure(mots(1), g, gauche, y, largeurImage, hauteurImage)
                If mots(5) = "CADRE" Then g.DrawRectangle(Pens.Black, gauche, y, largeurImage, hauteurImage)
                y += hauteurImage
            Else
                Dim texte As String = ligne, x As Single = Colonne(0)
                ' "\TWn" indents a plain line by 4 * n columns, e.g. "\TW2" starts it at column 8.
                If texte.StartsWith("\TW") AndAlso texte.Length > 3 Then
                    x = Colonne(4 * CSng(Val(texte.Substring(3, 1))))
                    texte = texte.Substring(4)
                End If
                DessineTexte(g, brush, texte, x, y)
                y += HauteurLigne
            End If
        Next

        ' The footer is right-aligned on column 100 at a fixed distance from the page bottom,
        ' whatever height the body took.
        Dim pied As String = "page " & (indPage + 1) & " / " & Pages.Count
        g.DrawString(pied, PoliceTexte, brush, Colonne(100) - g.MeasureString(pied, PoliceTexte).Width, y0 + HauteurPage - (MargeHaut + LIGNES_PIED) * HauteurLigne)
    End Sub

    ''' <summary>
    ''' bords is tested one Bordures flag per side; left and right placements keep half a column
    ''' from the border and any other value centres the text; the text is measured with its markup
    ''' and centred vertically as one line.
    ''' </summary>
    Private Sub DessineCellule(g As Graphics, brush As Brush, x As Single, y As Single, largeur As Single, hauteur As Single, bords As Integer, placement As Integer, fond As Boolean, texte As String)
        If fond Then g.FillRectangle(Brushes.LightGray, x, y, largeur, hauteur)
        If (bords And Bordures.Gauche) <> 0 Then g.DrawLine(Pens.Black, x, y, x, y + hauteur)
        If (bords And Bordures.Haut) <> 0 Then g.DrawLine(Pens.Black, x, y, x + largeur, y)
        If (bords And Bordures.Droite) <> 0 Then g.DrawLine(Pens.Black, x + largeur, y, x + largeur, y + hauteur)
        If (bords And Bordures.Bas) <> 0 Then g.DrawLine(Pens.Black, x, y + hauteur, x + largeur, y + hauteur)
        Dim largeurTexte As Single = MesureTexte(g, texte)
        Dim xTexte As Single
        Select Case placement
            Case PositionTexteInCell.Gauche : xTexte = x + LargeurColonne / 2
            Case PositionTexteInCell.Droite : xTexte = x + largeur - LargeurColonne / 2 - largeurTexte
            Case Else : xTexte = x + (largeur - largeurTexte) / 2
        End Select
        DessineTexte(g, brush, texte, xTexte, y + (hauteur - HauteurLigne) / 2)
    End Sub

    Private Sub DessineFigure(motCle As String, g As Graphics, gauche As Single, haut As Single, largeur As Single, hauteur As Single)
        ' The three deformation figures draw the case chosen by Res.pos_def and Res.comb_def; an
        ' unknown keyword draws nothing, while the caller still draws the frame if asked.
        Select Case motCle
            Case "SECTION" : Dessin(hauteur, largeur, g, gauche, haut)
            Case "DEFMOD" : Def_mod(hauteur, largeur, g, Res.pos_def, Res.comb_def, gauche, haut)
            Case "DEFPLA" : Def_pla(Res.pos_def, Res.comb_def, hauteur, largeur, g, gauche, haut)
            Case "DEFELA" : Def_ela(Res.pos_def, Res.comb_def, hauteur, largeur, g, gauche, haut)
        End Select
    End Sub

    Private Function MesureTexte(g As Graphics, texte As String) As Single
        ' With no brush and x = 0, nothing is drawn and the result is the width alone.
        Return ParcourtTexte(g, Nothing, texte, 0, 0)
    End Function

    Private Sub DessineTexte(g As Graphics, brush As Brush, texte As String, x As Single, y As Single)
        ParcourtTexte(g, brush, texte, x, y)
    End Sub

    ''' <summary>
    ''' Walks the markup of a line (\Tnn, \- \+ \=, \S \s) run by run; draws the runs when a brush is
    ''' given and returns the width covered from x.
    ''' </summary>
    Private Function ParcourtTexte(g As Graphics, brush As Brush, texte As String, x As Single, y As Single) As Single
        ' x0 keeps the start, so the result is the width covered, tabs included.
        Dim x0 As Single = x, decalage As Single = 0, symbole As Boolean = False
        Dim police As Font = PoliceTexte
        Dim morceau As New System.Text.StringBuilder
        Dim i As Integer = 0
        ' The loop runs one step past the last character so that the final run is flushed.
        While i <= texte.Length
            Dim commande As Char = ControlChars.NullChar
            ' A backslash starts a command only when followed by one of T - + = S s and not as the
            ' last character; otherwise it stays as text.
            If i < texte.Length - 1 AndAlso texte(i) = "\"c AndAlso "T-+=Ss".IndexOf(texte(i + 1)) >= 0 Then commande = texte(i + 1)
            If commande <> ControlChars.NullChar OrElse i = texte.Length Then
                If morceau.Length > 0 Then
                    Dim s As String = morceau.ToString
                    If brush IsNot Nothing Then g.DrawString(s, police, brush, x, y + decalage, StringFormat.GenericTypographic)
                    ' GenericTypographic drops the default padding, so runs that follow each other
                    ' join without gaps.
                    x += g.MeasureString(s, police, PointF.Empty, StringFormat.GenericTypographic).Width
                    morceau.Clear()
                End If
                If i = texte.Length Then Exit While
                i += 2
                Select Case commande
                    Case "T"c
                        ' Min keeps Substring inside the text when fewer than two characters
                        ' remain, e.g. "\T5" at the end moves to column 5.
                        x = Colonne(CSng(Val(texte.Substring(i, Math.Min(2, texte.Length - i)))))
                        i += 2
                    ' Subscripts use the small font 0.45 text size lower and superscripts 0.15
                    ' higher; \= returns to the normal font.
                    Case "-"c : police = PolicePetite : decalage = 0.45! * PoliceTexte.Size
                    Case "+"c : police = PolicePetite : decalage = -0.15! * PoliceTexte.Size
                    Case "="c : police = PoliceTexte : decalage = 0
                    Case "S"c : symbole = True
                    Case "s"c : symbole = False
                End Select
            Else
                Dim c As Char = texte(i)
                Dim rang As Integer = "abcdeglmpstyf".IndexOf(c)
                ' While \S is on, each listed Latin letter becomes the Greek letter at the same
                ' rank, e.g. "a" gives α and "f" gives φ; other characters pass through.
                If symbole AndAlso rang >= 0 Then c = "αβχδεγλμπστψφ"(rang)
                morceau.Append(c)
                i += 1
            End If
        End While
        Return x - x0
    End Function

End Class
