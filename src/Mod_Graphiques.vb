''' <summary>
''' Draws, on a caller-supplied Graphics, the hollow section selected in Profile_choisi (circular,
''' elliptic, rectangular or square, chosen by the HS string), a bending-moment diagram for a beam
''' read from text boxes, and coloured stress maps over the section. For the stress maps, Def_pla or
''' Def_ela sets the process current directory to a solver folder under Path_WorkRep, writes an
''' input text file, runs the solver through ShellWait, then reads Cross_Section_Stresses.csv line
''' by line and paints one small cell per row with Trace_arc (circular and elliptic) or
''' Trace_rectangle (rectangular and square). Dessin, Trace_rectangle and Trace_arc share one scale,
''' (picture height - 60) / Section.Hauteur, and one centre, XLEFT + width/2, YTOP + height/2, so
''' stress cells land on the outline Dessin draws in the same box; Def_mod uses two thirds of that
''' scale. Def_ela also leaves the extreme elastic stresses in Res.sigma_el_min and
''' Res.sigma_el_max.
''' </summary>
Module Mod_Graphiques

    ''' <summary>
    ''' Used to turn degree steps into radians in the rounded-corner loops and to size the
    ''' quarter-ellipse integration in Def_pla and Def_ela.
    ''' </summary>
    Const PI = Math.PI
    ''' <summary>
    ''' Pixel margin around the section outline. The literal 60 in the scale (hauteur - 60) equals 2
    ''' * marge, so the outline height hauteur - 2 * marge maps exactly to Section.Hauteur; changing
    ''' marge alone would leave every scale that uses the literal 60 unchanged and the two would no
    ''' longer agree.
    ''' </summary>
    Const marge = 30
    Const haut_trian = 5
    Const marge_H = 5
    Const marge_L = 100

    'Trace d'un profil hs en section
    Public Sub Dessin(ByVal hauteur_PB As Single, ByVal largeur_PB As Single, ByVal Mygraphics As System.Drawing.Graphics, Optional ByVal XLEFT As Single = 0, Optional ByVal YTOP As Single = 0)
        'Zéro de la feuille en haut a gauche par defaut
        'coordonnées supérieure gauche du fond du dessin : XLEFT, YTOP

        Dim largeur As Single
        Dim hauteur As Single

        ' The section is fitted to the box height: Section.Hauteur always maps to hauteur - 2 *
        ' marge pixels and the shape is centred horizontally on XLEFT + largeur / 2, so the box
        ' width only shifts the drawing and never rescales it. Each branch fills the outer shape,
        ' paints the hole white, outlines both, then adds dimension lines with filled arrowheads
        ' and the numeric labels; the axis triad at the end is drawn for every HS value, including
        ' unknown ones.
        largeur = largeur_PB
        hauteur = hauteur_PB
        ' Wall thickness in pixels, using the same scale as the outline. Example: hauteur 360 and
        ' Section.Hauteur 200 give a scale of 300 / 200 = 1.5, so a thickness of 10 is drawn 15 px
        ' wide.
        Dim epaisseur As Single = Profile_choisi.Section.Epaisseur * (hauteur - 60) / Profile_choisi.Section.Hauteur
        ' The font is disposed at the end of the method; the shared Brushes and Pens objects are
        ' system-owned and are not disposed.
        Dim Arial As New Font("Arial", 10, FontStyle.Regular)
        Dim Larg_flèche, haut_flèche, ecart As Integer

        ' Exactly one branch runs for the four recognised HS strings; any other value skips the
        ' profile and only the y/z axis triad is drawn.
        If Profile_choisi.HS = "Circular" Then

            ' Circle diameter is hauteur - 2 * marge, so Section.Hauteur is read as the diameter.
            ' Example: largeur 400, hauteur 300, XLEFT 0 gives left edge (400 - 300) / 2 + 30 = 80
            ' and diameter 240, spanning 80 to 320 and centred on 200.
            Mygraphics.FillEllipse(Brushes.CornflowerBlue, (XLEFT + (largeur - hauteur) / 2 + marge), (YTOP + marge), (hauteur - 2 * marge), (hauteur - 2 * marge))
            ' The white disc is inset by epaisseur on every side, which leaves a blue ring of the
            ' scaled wall thickness; it must be filled after the blue disc or the hole would not
            ' show.
            Mygraphics.FillEllipse(Brushes.White, (XLEFT + (largeur - hauteur) / 2 + epaisseur + marge), (YTOP + epaisseur + marge), (hauteur - 2 * marge - 2 * epaisseur), (hauteur - 2 * marge - 2 * epaisseur))
            ' Outlines come after both fills so that the white fill does not cover the black inner
            ' circle.
            Mygraphics.DrawEllipse(System.Drawing.Pens.Black, (XLEFT + (largeur - hauteur) / 2 + marge), (YTOP + marge), (hauteur - 2 * marge), (hauteur - 2 * marge))
            Mygraphics.DrawEllipse(System.Drawing.Pens.Black, (XLEFT + (largeur - hauteur) / 2 + epaisseur + marge), (YTOP + epaisseur + marge), (hauteur - 2 * marge - 2 * epaisseur), (hauteur - 2 * marge - 2 * epaisseur))

            ' Diameter dimension line along the horizontal centre line, touching the outer circle
            ' at both ends.
            Mygraphics.DrawLine(Pens.Black, (XLEFT + (largeur - hauteur) / 2 + marge), (YTOP + hauteur / 2), (XLEFT + (largeur + hauteur) / 2 - marge), (YTOP + hauteur / 2))

            ' Each arrowhead is a filled triangle with its tip on the dimension end and a base 10
            ' px inward and 5 px either side, so the two heads point outward toward the circle.
            Dim Lposfleche1(2) As PointF
            Lposfleche1(0).X = (XLEFT + (largeur - hauteur) / 2 + marge)
            Lposfleche1(0).Y = (YTOP + hauteur / 2)
            Lposfleche1(1).X = (XLEFT + (largeur - hauteur) / 2 + marge) + 10
            Lposfleche1(1).Y = (YTOP + hauteur / 2) - 5

            Lposfleche1(2).X = (XLEFT + (largeur - hauteur) / 2 + marge) + 10
            Lposfleche1(2).Y = (YTOP + hauteur / 2) + 5

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche1)

            ' Mirror of the left arrowhead: tip at the right end of the diameter, base 10 px to
            ' its left.
            Dim Lposfleche2(2) As PointF
            Lposfleche2(0).X = (XLEFT + (largeur + hauteur) / 2 - marge)
            Lposfleche2(0).Y = (YTOP + hauteur / 2)
            Lposfleche2(1).X = (XLEFT + (largeur + hauteur) / 2 - marge) - 10
            Lposfleche2(1).Y = (YTOP + hauteur / 2) - 5

            Lposfleche2(2).X = (XLEFT + (largeur + hauteur) / 2 - marge) - 10
            Lposfleche2(2).Y = (YTOP + hauteur / 2) + 5

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche2)

            ' psi is the outer radius in pixels and alpha is cos 45°, so the circle centre minus
            ' psi * alpha in x and y is the upper-left point of the outer circle on its 45°
            ' radius.
            Dim psi, alpha As Single
            psi = (hauteur - 2 * marge) / 2
            alpha = 0.707106781186548

            ' Thickness dimension runs along that 45° radius from the outer circle inward by
            ' epaisseur, that is epaisseur * alpha in each of x and y, ending on the inner circle.
            Mygraphics.DrawLine(Pens.Black, (XLEFT + (largeur - hauteur) / 2 + marge + psi * (1 - alpha)), YTOP + marge + psi * (1 - alpha), (XLEFT + (largeur - hauteur) / 2 + marge + psi * (1 - alpha) + epaisseur * alpha), YTOP + marge + psi * (1 - alpha) + epaisseur * alpha)

            ' Arrowhead outside the ring: the base points lie up and to the left of the tip
            ' (offsets 5 and 15 scaled by 0.707), so it points down-right onto the outer circle.
            Dim Lposfleche3(2) As PointF
            Lposfleche3(0).X = (XLEFT + (largeur - hauteur) / 2 + marge + psi * (1 - alpha))
            Lposfleche3(0).Y = YTOP + marge + psi * (1 - alpha)
            Lposfleche3(1).X = Lposfleche3(0).X - 5 * 0.707
            Lposfleche3(1).Y = Lposfleche3(0).Y - 15 * 0.707
            Lposfleche3(2).X = Lposfleche3(0).X - 15 * 0.707
            Lposfleche3(2).Y = Lposfleche3(0).Y - 5 * 0.707

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche3)

            ' Matching arrowhead inside the hole, offset down and to the right of the inner end so
            ' that it points up-left onto the inner circle.
            Dim Lposfleche4(2) As PointF
            Lposfleche4(0).X = (XLEFT + (largeur - hauteur) / 2 + marge + psi * (1 - alpha) + epaisseur * alpha)
            Lposfleche4(0).Y = YTOP + marge + psi * (1 - alpha) + epaisseur * alpha
            Lposfleche4(1).X = Lposfleche4(0).X + 5 * 0.707
            Lposfleche4(1).Y = Lposfleche4(0).Y + 15 * 0.707
            Lposfleche4(2).X = Lposfleche4(0).X + 15 * 0.707
            Lposfleche4(2).Y = Lposfleche4(0).Y + 5 * 0.707

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche4)

            'Taille des textes
            Mygraphics.DrawString(Profile_choisi.Section.Hauteur, Arial, Brushes.Black, (XLEFT + largeur / 2 - 15), (YTOP + hauteur / 2 + 2))
            ' DrawString receives the numeric section values directly and relies on implicit
            ' conversion to text. The diameter label sits just below the centre line; the
            ' thickness label is placed 8 px down and right of the inner end of the 45° leader,
            ' inside the hole.
            Mygraphics.DrawString(Profile_choisi.Section.Epaisseur, Arial, Brushes.Black, (XLEFT + (largeur - hauteur) / 2 + marge + psi * (1 - alpha) + epaisseur * alpha + 8), (YTOP + marge + psi * (1 - alpha) + epaisseur * alpha + 8))

        ElseIf Profile_choisi.HS = "Elliptic" Then

            ' Section width scaled with the same factor as the height, so the ellipse keeps the
            ' true width-to-height ratio. Example: width 150, height 100, hauteur 260 gives 150 *
            ' 200 / 100 = 300 px wide by 200 px tall.
            Dim largeur_el As Single = Profile_choisi.Section.Largeur * (hauteur - 60) / Profile_choisi.Section.Hauteur

            ' The bounding box is centred horizontally and spans hauteur - 2 * marge vertically;
            ' the inner ellipse is inset by epaisseur on all four sides.
            Mygraphics.FillEllipse(Brushes.CornflowerBlue, (XLEFT + (largeur - largeur_el) / 2), YTOP + marge, largeur_el, hauteur - 2 * marge)
            Mygraphics.FillEllipse(Brushes.White, (XLEFT + (largeur - largeur_el) / 2 + epaisseur), YTOP + epaisseur + marge, largeur_el - 2 * epaisseur, hauteur - 2 * marge - 2 * epaisseur)
            Mygraphics.DrawEllipse(System.Drawing.Pens.Black, (XLEFT + (largeur - largeur_el) / 2), YTOP + marge, largeur_el, hauteur - 2 * marge)
            Mygraphics.DrawEllipse(System.Drawing.Pens.Black, (XLEFT + (largeur - largeur_el) / 2 + epaisseur), YTOP + epaisseur + marge, largeur_el - 2 * epaisseur, hauteur - 2 * marge - 2 * epaisseur)

            ' Width dimension across the horizontal centre line from one side of the outer ellipse
            ' to the other, with inward-pointing arrowheads at both ends.
            Mygraphics.DrawLine(Pens.Black, (XLEFT + (largeur - largeur_el) / 2), YTOP + hauteur / 2, (XLEFT + (largeur + largeur_el) / 2), YTOP + hauteur / 2)

            Dim Lposfleche2(2) As PointF
            Lposfleche2(0).X = (XLEFT + (largeur - largeur_el) / 2)
            Lposfleche2(0).Y = YTOP + hauteur / 2
            Lposfleche2(1).X = (XLEFT + (largeur - largeur_el) / 2) + 10
            Lposfleche2(1).Y = (YTOP + hauteur / 2) - 5
            Lposfleche2(2).X = (XLEFT + (largeur - largeur_el) / 2) + 10
            Lposfleche2(2).Y = (YTOP + hauteur / 2) + 5

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche2)

            Dim Lposfleche3(2) As PointF
            Lposfleche3(0).X = (XLEFT + (largeur + largeur_el) / 2)
            Lposfleche3(0).Y = YTOP + hauteur / 2
            Lposfleche3(1).X = (XLEFT + (largeur + largeur_el) / 2) - 10
            Lposfleche3(1).Y = (YTOP + hauteur / 2) - 5
            Lposfleche3(2).X = (XLEFT + (largeur + largeur_el) / 2) - 10
            Lposfleche3(2).Y = (YTOP + hauteur / 2) + 5

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche3)

            ' Height dimension, drawn marge pixels to the right of the ellipse from the top of the
            ' outline to its bottom, with arrowheads 10 px long and 10 px wide.
            Mygraphics.DrawLine(Pens.Black, (XLEFT + (largeur + largeur_el) / 2 + marge), (YTOP + marge), (XLEFT + (largeur + largeur_el) / 2 + marge), (YTOP + hauteur - marge))

            Dim Lposfleche4(2) As PointF
            Lposfleche4(0).X = (XLEFT + (largeur + largeur_el) / 2 + marge)
            Lposfleche4(0).Y = YTOP + marge
            Lposfleche4(1).X = (XLEFT + (largeur + largeur_el) / 2 + marge) - 5
            Lposfleche4(1).Y = YTOP + marge + 10
            Lposfleche4(2).X = (XLEFT + (largeur + largeur_el) / 2 + marge) + 5
            Lposfleche4(2).Y = YTOP + marge + 10

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche4)

            Dim Lposfleche5(2) As PointF
            Lposfleche5(0).X = (XLEFT + (largeur + largeur_el) / 2 + marge)
            Lposfleche5(0).Y = YTOP + hauteur - marge
            Lposfleche5(1).X = (XLEFT + (largeur + largeur_el) / 2 + marge) - 5
            Lposfleche5(1).Y = YTOP + hauteur - marge - 10
            Lposfleche5(2).X = (XLEFT + (largeur + largeur_el) / 2 + marge) + 5
            Lposfleche5(2).Y = YTOP + hauteur - marge - 10

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche5)

            ' Thickness dimension at the top centre between the outer and inner ellipse tops; the
            ' two arrowheads below sit outside the span (one above, one below) and point toward
            ' each other.
            Mygraphics.DrawLine(Pens.Black, (XLEFT + largeur / 2), (YTOP + marge), (XLEFT + largeur / 2), (YTOP + epaisseur + marge))

            Dim Lposfleche6(2) As PointF
            Lposfleche6(0).X = XLEFT + largeur / 2
            Lposfleche6(0).Y = YTOP + marge
            Lposfleche6(1).X = XLEFT + largeur / 2 + 5
            Lposfleche6(1).Y = YTOP + marge - 10
            Lposfleche6(2).X = XLEFT + largeur / 2 - 5
            Lposfleche6(2).Y = YTOP + marge - 10

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche6)

            Dim Lposfleche7(2) As PointF
            Lposfleche7(0).X = XLEFT + largeur / 2
            Lposfleche7(0).Y = (YTOP + epaisseur + marge)
            Lposfleche7(1).X = XLEFT + largeur / 2 + 5
            Lposfleche7(1).Y = (YTOP + epaisseur + marge + 10)
            Lposfleche7(2).X = XLEFT + largeur / 2 - 5
            Lposfleche7(2).Y = (YTOP + epaisseur + marge + 10)

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche7)

            ' Labels: width just below the centre line, height beside the vertical dimension,
            ' thickness 12 px below the inner end of the top dimension.
            Mygraphics.DrawString(Profile_choisi.Section.Largeur, Arial, Brushes.Black, (XLEFT + largeur / 2 - 12), (YTOP + hauteur / 2 + 2))
            Mygraphics.DrawString(Profile_choisi.Section.Hauteur, Arial, Brushes.Black, (XLEFT + (largeur + largeur_el) / 2 + marge + 2), (YTOP + hauteur / 2 - 8))
            Mygraphics.DrawString(Profile_choisi.Section.Epaisseur, Arial, Brushes.Black, (XLEFT + largeur / 2 - 8), (YTOP + epaisseur + marge + 10 + 2))

        ElseIf Profile_choisi.HS = "Rectangular" Then

            ' Width and both corner radii scaled to pixels with the shared factor; the outline
            ' height is hauteur - 2 * marge as for the other shapes.
            Dim largeur_ret As Single = Profile_choisi.Section.Largeur * (hauteur - 60) / Profile_choisi.Section.Hauteur
            Dim rayon_out As Single = Profile_choisi.Section.Rayon_out * (hauteur - 60) / Profile_choisi.Section.Hauteur
            Dim rayon_in As Single = Profile_choisi.Section.Rayon_int * (hauteur - 60) / Profile_choisi.Section.Hauteur

            'Dessin des bords du profil
            Dim pts(75) As PointF

            ' The outer outline is 76 points: four quarter-circle arcs of 19 points each, sampled
            ' every 5° from 0° to 90°. This first arc is the top-right corner, running from (right
            ' - r, top) to (right, top + r). The straight sides are the polygon edges joining
            ' consecutive arcs, and a zero radius collapses each arc to the corner point, giving
            ' square corners.
            For i = 0 To 18
                pts(i).X = XLEFT + (largeur - largeur_ret) / 2 - rayon_out + largeur_ret + rayon_out * Math.Cos((90 - 5 * i) * PI / 180)
                pts(i).Y = YTOP + rayon_out * (1 - Math.Sin((90 - 5 * i) * PI / 180)) + marge
            Next

            For i = 0 To 18
                ' Bottom-right corner, from (right, bottom - r) to (right - r, bottom), where
                ' bottom is YTOP + hauteur - marge, continuing clockwise on screen.
                pts(i + 19).X = XLEFT + (largeur - largeur_ret) / 2 + largeur_ret - rayon_out * (1 - Math.Cos((0 + i * 5) * PI / 180))
                pts(i + 19).Y = YTOP + hauteur - rayon_out * (1 - Math.Sin((0 + 5 * i) * PI / 180)) - marge
            Next

            For i = 0 To 18
                ' Bottom-left corner, from (left + r, bottom) to (left, bottom - r).
                pts(i + 38).X = XLEFT + (largeur - largeur_ret) / 2 + rayon_out * (1 - Math.Sin((0 + 5 * i) * PI / 180))
                pts(i + 38).Y = YTOP + hauteur - rayon_out * (1 - Math.Cos((0 + 5 * i) * PI / 180)) - marge
            Next

            For i = 0 To 18
                ' Top-left corner, from (left, top + r) to (left + r, top); FillPolygon closes the
                ' top edge back to the first point of the first arc.
                pts(i + 57).X = XLEFT + (largeur - largeur_ret) / 2 + rayon_out * (1 - Math.Cos((0 + 5 * i) * PI / 180))
                pts(i + 57).Y = YTOP + rayon_out * (1 - Math.Sin((0 + 5 * i) * PI / 180)) + marge
            Next

            'Dessin des bords interieurs du profil
            Dim pts_int(75) As PointF

            For i = 0 To 18
                ' Inner outline repeats the same four arcs with rayon_in and every point moved
                ' epaisseur toward the inside, so the hole keeps a constant wall thickness along
                ' the straight sides.
                pts_int(i).X = XLEFT + (largeur - largeur_ret) / 2 - rayon_in + largeur_ret + rayon_in * Math.Cos((90 - 5 * i) * PI / 180) - epaisseur
                pts_int(i).Y = YTOP + rayon_in * (1 - Math.Sin((90 - 5 * i) * PI / 180)) + marge + epaisseur
            Next

            For i = 0 To 18
                pts_int(i + 19).X = XLEFT + (largeur - largeur_ret) / 2 + largeur_ret - rayon_in * (1 - Math.Cos((0 + i * 5) * PI / 180)) - epaisseur
                pts_int(i + 19).Y = YTOP + hauteur - rayon_in * (1 - Math.Sin((0 + 5 * i) * PI / 180)) - marge - epaisseur
            Next

            For i = 0 To 18
                pts_int(i + 38).X = XLEFT + (largeur - largeur_ret) / 2 + rayon_in * (1 - Math.Sin((0 + 5 * i) * PI / 180)) + epaisseur
                pts_int(i + 38).Y = YTOP + hauteur - rayon_in * (1 - Math.Cos((0 + 5 * i) * PI / 180)) - marge - epaisseur
            Next

            For i = 0 To 18
                pts_int(i + 57).X = XLEFT + (largeur - largeur_ret) / 2 + rayon_in * (1 - Math.Cos((0 + 5 * i) * PI / 180)) + epaisseur
                pts_int(i + 57).Y = YTOP + rayon_in * (1 - Math.Sin((0 + 5 * i) * PI / 180)) + marge + epaisseur
            Next

            ' Outer shape is filled blue and outlined first, then the inner shape is filled white
            ' and outlined, which produces the hollow wall.
            Mygraphics.FillPolygon(Brushes.CornflowerBlue, pts)
            Mygraphics.DrawPolygon(System.Drawing.Pens.Black, pts)
            Mygraphics.FillPolygon(Brushes.White, pts_int)
            Mygraphics.DrawPolygon(System.Drawing.Pens.Black, pts_int)

            'Tracé des cotes
            Mygraphics.DrawLine(Pens.Black, (XLEFT + (largeur - largeur_ret) / 2), YTOP + hauteur / 2 + 20, (XLEFT + (largeur + largeur_ret) / 2), YTOP + hauteur / 2 + 20)

            ' Width dimension 20 px below the centre line, spanning the full outer width with
            ' inward-pointing arrowheads.
            Dim Lposfleche2(2) As PointF
            Lposfleche2(0).X = (XLEFT + (largeur - largeur_ret) / 2)
            Lposfleche2(0).Y = YTOP + hauteur / 2 + 20
            Lposfleche2(1).X = (XLEFT + (largeur - largeur_ret) / 2) + 10
            Lposfleche2(1).Y = YTOP + hauteur / 2 + 20 - 5
            Lposfleche2(2).X = (XLEFT + (largeur - largeur_ret) / 2) + 10
            Lposfleche2(2).Y = YTOP + hauteur / 2 + 20 + 5

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche2)

            Dim Lposfleche3(2) As PointF
            Lposfleche3(0).X = (XLEFT + (largeur + largeur_ret) / 2)
            Lposfleche3(0).Y = YTOP + hauteur / 2 + 20
            Lposfleche3(1).X = (XLEFT + (largeur + largeur_ret) / 2) - 10
            Lposfleche3(1).Y = YTOP + hauteur / 2 + 20 - 5
            Lposfleche3(2).X = (XLEFT + (largeur + largeur_ret) / 2) - 10
            Lposfleche3(2).Y = YTOP + hauteur / 2 + 20 + 5

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche3)

            ' Thickness dimension on the left wall, 20 px above the centre line; its arrowheads
            ' lie outside the span, one left of the outer face pointing right and one right of the
            ' inner face pointing left.
            Mygraphics.DrawLine(Pens.Black, (XLEFT + (largeur - largeur_ret) / 2), YTOP + hauteur / 2 - 20, (XLEFT + (largeur - largeur_ret) / 2) + epaisseur, YTOP + hauteur / 2 - 20)

            Dim Lposfleche4(2) As PointF
            Lposfleche4(0).X = (XLEFT + (largeur - largeur_ret) / 2)
            Lposfleche4(0).Y = YTOP + hauteur / 2 - 20
            Lposfleche4(1).X = (XLEFT + (largeur - largeur_ret) / 2) - 10
            Lposfleche4(1).Y = YTOP + hauteur / 2 - 20 - 5
            Lposfleche4(2).X = (XLEFT + (largeur - largeur_ret) / 2) - 10
            Lposfleche4(2).Y = YTOP + hauteur / 2 - 20 + 5

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche4)

            Dim Lposfleche5(2) As PointF
            Lposfleche5(0).X = (XLEFT + (largeur - largeur_ret) / 2) + epaisseur
            Lposfleche5(0).Y = YTOP + hauteur / 2 - 20
            Lposfleche5(1).X = (XLEFT + (largeur - largeur_ret) / 2) + epaisseur + 10
            Lposfleche5(1).Y = YTOP + hauteur / 2 - 20 - 5
            Lposfleche5(2).X = (XLEFT + (largeur - largeur_ret) / 2) + epaisseur + 10
            Lposfleche5(2).Y = YTOP + hauteur / 2 - 20 + 5

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche5)

            ' Height dimension marge pixels right of the outline, from the top face to the bottom
            ' face.
            Mygraphics.DrawLine(Pens.Black, (XLEFT + (largeur + largeur_ret) / 2 + marge), (YTOP + marge), (XLEFT + (largeur + largeur_ret) / 2 + marge), (YTOP + hauteur - marge))

            Dim Lposfleche6(2) As PointF
            Lposfleche6(0).X = (XLEFT + (largeur + largeur_ret) / 2 + marge)
            Lposfleche6(0).Y = YTOP + marge
            Lposfleche6(1).X = (XLEFT + (largeur + largeur_ret) / 2 + marge) - 5
            Lposfleche6(1).Y = YTOP + marge + 10
            Lposfleche6(2).X = (XLEFT + (largeur + largeur_ret) / 2 + marge) + 5
            Lposfleche6(2).Y = YTOP + marge + 10

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche6)

            Dim Lposfleche7(2) As PointF
            Lposfleche7(0).X = (XLEFT + (largeur + largeur_ret) / 2 + marge)
            Lposfleche7(0).Y = YTOP + hauteur - marge
            Lposfleche7(1).X = (XLEFT + (largeur + largeur_ret) / 2 + marge) - 5
            Lposfleche7(1).Y = YTOP + hauteur - marge - 10
            Lposfleche7(2).X = (XLEFT + (largeur + largeur_ret) / 2 + marge) + 5
            Lposfleche7(2).Y = YTOP + hauteur - marge - 10

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche7)

            Dim alpha As Single
            alpha = 0.707106781186548

            ' Radius leader from the centre of the inner top-right arc, at (right - epaisseur -
            ' rayon_in, top + epaisseur + rayon_in), to the point of the outer arc on its 45°
            ' radius, (right - (1 - alpha) * rayon_out, top + (1 - alpha) * rayon_out); the
            ' arrowhead below sits on that outer point.
            Mygraphics.DrawLine(Pens.Black, (XLEFT + (largeur + largeur_ret) / 2 - epaisseur - rayon_in), (YTOP + marge + epaisseur + rayon_in), (XLEFT + (largeur + largeur_ret) / 2 - (1 - alpha) * rayon_out), YTOP + marge + (1 - alpha) * rayon_out)
            Dim Lposfleche8(2) As PointF
            Lposfleche8(0).X = (XLEFT + (largeur + largeur_ret) / 2 - (1 - alpha) * rayon_out)
            Lposfleche8(0).Y = YTOP + marge + (1 - alpha) * rayon_out
            Lposfleche8(1).X = Lposfleche8(0).X - 15 * 0.707
            Lposfleche8(1).Y = Lposfleche8(0).Y + 5 * 0.707
            Lposfleche8(2).X = Lposfleche8(0).X - 5 * 0.707
            Lposfleche8(2).Y = Lposfleche8(0).Y + 15 * 0.707

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche8)

            'Taille des textes
            Mygraphics.DrawString(Profile_choisi.Section.Hauteur, Arial, Brushes.Black, (XLEFT + (largeur + largeur_ret) / 2 + marge + 2), (YTOP + hauteur / 2 - 8))
            Mygraphics.DrawString(Profile_choisi.Section.Epaisseur, Arial, Brushes.Black, (XLEFT + (largeur - largeur_ret) / 2 + epaisseur + 10 + 2), (YTOP + hauteur / 2 - 28))
            Mygraphics.DrawString(Profile_choisi.Section.Largeur, Arial, Brushes.Black, (XLEFT + largeur / 2 - 12), (YTOP + hauteur / 2 + 22))
            ' The Rayon_out label is placed 22 px left of, and 2 px below, the start of the radius
            ' leader, inside the hole.
            Mygraphics.DrawString(Profile_choisi.Section.Rayon_out, Arial, Brushes.Black, (XLEFT + (largeur + largeur_ret) / 2 - epaisseur - rayon_in - 22), (YTOP + marge + epaisseur + rayon_in + 2))

        ElseIf Profile_choisi.HS = "Square" Then

            ' A square is drawn with side hauteur - 60, filling the same height as every other
            ' shape; the outline and hole loops below are the same as in the rectangular branch.
            Dim largeur_ret As Single = hauteur - 60
            Dim rayon_out As Single = Profile_choisi.Section.Rayon_out * (hauteur - 60) / Profile_choisi.Section.Hauteur
            Dim rayon_in As Single = Profile_choisi.Section.Rayon_int * (hauteur - 60) / Profile_choisi.Section.Hauteur

            'Dessin des bords du profil
            Dim pts(75) As PointF

            For i = 0 To 18
                pts(i).X = XLEFT + (largeur - largeur_ret) / 2 - rayon_out + largeur_ret + rayon_out * Math.Cos((90 - 5 * i) * PI / 180)
                pts(i).Y = YTOP + rayon_out * (1 - Math.Sin((90 - 5 * i) * PI / 180)) + marge
            Next

            For i = 0 To 18
                pts(i + 19).X = XLEFT + (largeur - largeur_ret) / 2 + largeur_ret - rayon_out * (1 - Math.Cos((0 + i * 5) * PI / 180))
                pts(i + 19).Y = YTOP + hauteur - rayon_out * (1 - Math.Sin((0 + 5 * i) * PI / 180)) - marge
            Next

            For i = 0 To 18
                pts(i + 38).X = XLEFT + (largeur - largeur_ret) / 2 + rayon_out * (1 - Math.Sin((0 + 5 * i) * PI / 180))
                pts(i + 38).Y = YTOP + hauteur - rayon_out * (1 - Math.Cos((0 + 5 * i) * PI / 180)) - marge
            Next

            For i = 0 To 18
                pts(i + 57).X = XLEFT + (largeur - largeur_ret) / 2 + rayon_out * (1 - Math.Cos((0 + 5 * i) * PI / 180))
                pts(i + 57).Y = YTOP + rayon_out * (1 - Math.Sin((0 + 5 * i) * PI / 180)) + marge
            Next

            'Dessin des bords interieurs du profil
            Dim pts_int(75) As PointF

            For i = 0 To 18
                pts_int(i).X = XLEFT + (largeur - largeur_ret) / 2 - rayon_in + largeur_ret + rayon_in * Math.Cos((90 - 5 * i) * PI / 180) - epaisseur
                pts_int(i).Y = YTOP + rayon_in * (1 - Math.Sin((90 - 5 * i) * PI / 180)) + marge + epaisseur
            Next

            For i = 0 To 18
                pts_int(i + 19).X = XLEFT + (largeur - largeur_ret) / 2 + largeur_ret - rayon_in * (1 - Math.Cos((0 + i * 5) * PI / 180)) - epaisseur
                pts_int(i + 19).Y = YTOP + hauteur - rayon_in * (1 - Math.Sin((0 + 5 * i) * PI / 180)) - marge - epaisseur
            Next

            For i = 0 To 18
                pts_int(i + 38).X = XLEFT + (largeur - largeur_ret) / 2 + rayon_in * (1 - Math.Sin((0 + 5 * i) * PI / 180)) + epaisseur
                pts_int(i + 38).Y = YTOP + hauteur - rayon_in * (1 - Math.Cos((0 + 5 * i) * PI / 180)) - marge - epaisseur
            Next

            For i = 0 To 18
                pts_int(i + 57).X = XLEFT + (largeur - largeur_ret) / 2 + rayon_in * (1 - Math.Cos((0 + 5 * i) * PI / 180)) + epaisseur
                pts_int(i + 57).Y = YTOP + rayon_in * (1 - Math.Sin((0 + 5 * i) * PI / 180)) + marge + epaisseur
            Next

            Mygraphics.FillPolygon(Brushes.CornflowerBlue, pts)
            Mygraphics.DrawPolygon(System.Drawing.Pens.Black, pts)
            Mygraphics.FillPolygon(Brushes.White, pts_int)
            Mygraphics.DrawPolygon(System.Drawing.Pens.Black, pts_int)

            'Tracé des cotes
            Mygraphics.DrawLine(Pens.Black, XLEFT + (largeur - hauteur) / 2 + marge, (YTOP + hauteur / 2 + 20), XLEFT + (largeur + hauteur) / 2 - marge, (YTOP + hauteur / 2 + 20))
            ' (largeur - hauteur) / 2 + marge equals (largeur - largeur_ret) / 2 here because
            ' largeur_ret = hauteur - 2 * marge, so these dimensions start on the outer faces of
            ' the square.
            Dim Lposfleche2(2) As PointF

            Lposfleche2(0).X = XLEFT + (largeur - hauteur) / 2 + marge
            Lposfleche2(0).Y = YTOP + hauteur / 2 + 20
            Lposfleche2(1).X = XLEFT + (largeur - hauteur) / 2 + marge + 10
            Lposfleche2(1).Y = YTOP + hauteur / 2 + 20 - 5
            Lposfleche2(2).X = XLEFT + (largeur - hauteur) / 2 + marge + 10
            Lposfleche2(2).Y = YTOP + hauteur / 2 + 20 + 5

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche2)

            Dim Lposfleche3(2) As PointF
            Lposfleche3(0).X = XLEFT + (largeur + hauteur) / 2 - marge
            Lposfleche3(0).Y = YTOP + hauteur / 2 + 20
            Lposfleche3(1).X = XLEFT + (largeur + hauteur) / 2 - marge - 10
            Lposfleche3(1).Y = YTOP + hauteur / 2 + 20 - 5
            Lposfleche3(2).X = XLEFT + (largeur + hauteur) / 2 - marge - 10
            Lposfleche3(2).Y = YTOP + hauteur / 2 + 20 + 5

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche3)

            Mygraphics.DrawLine(Pens.Black, XLEFT + (largeur - hauteur) / 2 + marge, YTOP + hauteur / 2 - 20, XLEFT + (largeur - hauteur) / 2 + marge + epaisseur, YTOP + hauteur / 2 - 20)

            Dim Lposfleche4(2) As PointF
            Lposfleche4(0).X = XLEFT + (largeur - hauteur) / 2 + marge
            Lposfleche4(0).Y = YTOP + hauteur / 2 - 20
            Lposfleche4(1).X = XLEFT + (largeur - hauteur) / 2 + marge - 10
            Lposfleche4(1).Y = YTOP + hauteur / 2 - 20 - 5
            Lposfleche4(2).X = XLEFT + (largeur - hauteur) / 2 + marge - 10
            Lposfleche4(2).Y = YTOP + hauteur / 2 - 20 + 5

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche4)

            Dim Lposfleche5(2) As PointF
            Lposfleche5(0).X = XLEFT + (largeur - hauteur) / 2 + marge + epaisseur
            Lposfleche5(0).Y = YTOP + hauteur / 2 - 20
            Lposfleche5(1).X = XLEFT + (largeur - hauteur) / 2 + marge + epaisseur + 10
            Lposfleche5(1).Y = YTOP + hauteur / 2 - 20 - 5
            Lposfleche5(2).X = XLEFT + (largeur - hauteur) / 2 + marge + epaisseur + 10
            Lposfleche5(2).Y = YTOP + hauteur / 2 - 20 + 5

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche5)

            Dim alpha As Single
            alpha = 0.707106781186548

            ' Same radius leader as the rectangular branch: inner-arc centre to the outer arc's
            ' 45° point.
            Mygraphics.DrawLine(Pens.Black, XLEFT + (largeur + largeur_ret) / 2 - epaisseur - rayon_in, YTOP + marge + epaisseur + rayon_in, XLEFT + (largeur + largeur_ret) / 2 - (1 - alpha) * rayon_out, YTOP + marge + (1 - alpha) * rayon_out)
            Dim Lposfleche8(2) As PointF
            Lposfleche8(0).X = XLEFT + (largeur + largeur_ret) / 2 - (1 - alpha) * rayon_out
            Lposfleche8(0).Y = YTOP + marge + (1 - alpha) * rayon_out
            Lposfleche8(1).X = Lposfleche8(0).X - 15 * 0.707
            Lposfleche8(1).Y = Lposfleche8(0).Y + 5 * 0.707
            Lposfleche8(2).X = Lposfleche8(0).X - 5 * 0.707
            Lposfleche8(2).Y = Lposfleche8(0).Y + 15 * 0.707

            Mygraphics.FillPolygon(Brushes.Black, Lposfleche8)

            'Taille des textes
            Mygraphics.DrawString(Profile_choisi.Section.Epaisseur, Arial, Brushes.Black, XLEFT + (largeur - largeur_ret) / 2 + epaisseur + 10 + 2, (YTOP + hauteur / 2 - 28))
            ' Only thickness, width and outer radius are labelled for the square; a height label
            ' is not drawn.
            Mygraphics.DrawString(Profile_choisi.Section.Largeur, Arial, Brushes.Black, (XLEFT + largeur / 2 - 12), (YTOP + hauteur / 2 + 22))
            Mygraphics.DrawString(Profile_choisi.Section.Rayon_out, Arial, Brushes.Black, XLEFT + (largeur + largeur_ret) / 2 - epaisseur - rayon_in - 22, (YTOP + marge + epaisseur + rayon_in + 2))
        End If


        ' Axis triad with its origin 15 px in from the bottom-left corner of the box: a 15 px
        ' horizontal arm labelled y and a 15 px vertical arm labelled z, each ending in an open
        ' arrowhead.
        Larg_flèche = 15
        haut_flèche = 3
        ecart = 15
        'coordonnées XLeft + ecart, YTop + hauteur - ecart pour l'origine
        'ajout des systèmes d'axes
        Mygraphics.DrawLine(Pens.Black, (XLEFT + ecart), (YTOP + hauteur - ecart), (XLEFT + ecart + Larg_flèche), (YTOP + hauteur - ecart)) 'axe
        ' Open arrowhead lines go 2 * haut_flèche = 6 px back along the arm and 3 px to each side.
        Mygraphics.DrawLine(Pens.Black, (XLEFT + ecart + Larg_flèche), (YTOP + hauteur - ecart), (XLEFT + ecart + Larg_flèche - 2 * haut_flèche), (YTOP + hauteur - ecart - haut_flèche)) 'flèche
        Mygraphics.DrawLine(Pens.Black, (XLEFT + ecart + Larg_flèche), (YTOP + hauteur - ecart), (XLEFT + ecart + Larg_flèche - 2 * haut_flèche), (YTOP + hauteur - ecart + haut_flèche)) 'flèche
        ' Label placed just beyond the tip of the horizontal arm and raised by three arrow
        ' heights.
        Mygraphics.DrawString("y", Arial, Brushes.Black, (XLEFT + ecart + Larg_flèche + haut_flèche), (YTOP + hauteur - ecart - haut_flèche * 3)) 'Taille du texte

        ' Vertical arm drawn upward from the same origin.
        Mygraphics.DrawLine(Pens.Black, (XLEFT + ecart), (YTOP + hauteur - ecart), (XLEFT + ecart), (YTOP + hauteur - ecart - Larg_flèche)) 'axe
        Mygraphics.DrawLine(Pens.Black, (XLEFT + ecart), (YTOP + hauteur - ecart - Larg_flèche), (XLEFT + ecart - haut_flèche), (YTOP + hauteur - ecart - Larg_flèche + 2 * haut_flèche)) 'flèche
        Mygraphics.DrawLine(Pens.Black, (XLEFT + ecart), (YTOP + hauteur - ecart - Larg_flèche), (XLEFT + ecart + haut_flèche), (YTOP + hauteur - ecart - Larg_flèche + 2 * haut_flèche)) 'flèche
        Mygraphics.DrawString("z", Arial, Brushes.Black, (XLEFT + ecart - 2 * haut_flèche), (YTOP + hauteur - ecart - 2 * Larg_flèche - haut_flèche)) 'Taille du texte
        ' The font is released only here, at the end of the method.
        Arial.Dispose()

    End Sub

    'procedure de tracé du diagramme des moments

    Public Sub Diag_moment(ByVal PB As PictureBox, ByVal TB_L As TextBox, ByVal TB_DisLoad As TextBox, ByVal TB_PointLoad As TextBox, ByVal TB_Ml As TextBox, ByVal TB_Mr As TextBox, ByVal e As PaintEventArgs)

        ' Draws the beam axis with two support triangles and, in red, the bending-moment curve for
        ' a span with end moments, a distributed load and a mid-span point load. The span is drawn
        ' from x = 100 to largeur - 100 at mid-height; the supports are drawn first, so an invalid
        ' length or all-zero loads still leave the bare beam on screen.
        Dim hauteur As Single
        Dim largeur As Single
        Dim epaisseur As Single = 10
        hauteur = PB.Height
        largeur = PB.Width

        ' Non-numeric or non-positive length ends drawing before anything is painted, which also
        ' keeps the later division by longueur safe.
        If Not IsNumeric(TB_L.Text) Then Exit Sub
        If Convert.ToSingle(TB_L.Text) <= 0 Then Exit Sub
        Dim longueur As Single = Convert.ToSingle(TB_L.Text)


        ' pts holds the axis polyline with a support triangle traced at each end; pts1 holds 102
        ' points for the moment curve, index 0 and 101 pinned to the axis ends.
        Dim pts(7), pts1(101) As PointF
        ' Support triangle: apex on the axis, base epaisseur = 10 px below it and 10 px wide; the
        ' polyline returns to the apex before continuing to the other support.
        pts(0).X = 100
        pts(0).Y = hauteur / 2
        pts(1).X = 100 + epaisseur / 2
        pts(1).Y = hauteur / 2 + epaisseur
        pts(2).X = 100 - epaisseur / 2
        pts(2).Y = hauteur / 2 + epaisseur
        pts(3).X = 100
        pts(3).Y = hauteur / 2

        pts(4).X = largeur - 100
        pts(4).Y = hauteur / 2
        pts(5).X = largeur - 100 + epaisseur / 2
        pts(5).Y = hauteur / 2 + epaisseur
        pts(6).X = largeur - 100 - epaisseur / 2
        pts(6).Y = hauteur / 2 + epaisseur
        pts(7).X = largeur - 100
        pts(7).Y = hauteur / 2

        e.Graphics.DrawLines(Pens.Black, pts)  ' trace de l'axe de la poutre

        Dim q, P, ML, Mr As Single
        ' Each load or moment defaults to 0 when its box is empty or non-numeric, so any subset of
        ' the four inputs can be used.
        If Not IsNumeric(TB_DisLoad.Text) Then
            q = 0
        Else
            q = Convert.ToSingle(TB_DisLoad.Text)
        End If

        If Not IsNumeric(TB_PointLoad.Text) Then
            P = 0
        Else
            P = Convert.ToSingle(TB_PointLoad.Text)
        End If

        If Not IsNumeric(TB_Ml.Text) Then
            ML = 0
        Else
            ML = Convert.ToSingle(TB_Ml.Text)
        End If

        If Not IsNumeric(TB_Mr.Text) Then
            Mr = 0
        Else
            Mr = Convert.ToSingle(TB_Mr.Text)
        End If

        ' With every load zero there is no curve to draw and no nonzero maximum to scale by.
        If (q = 0 And P = 0 And ML = 0 And Mr = 0) Then
            Exit Sub
        End If

        Dim Rn As Single
        ' Left reaction from equilibrium of the simply supported span. Check at the right end:
        ' M(L) = ML + Rn * L - q * L² / 2 - P * L / 2 = ML + (Mr - ML) = Mr, so the curve meets
        ' both end moments. Example: L 4, q 2, no other loads gives Rn 4 and mid-span moment 4 * 2
        ' - 2 * 4 / 2 = 4.
        Rn = (Mr - ML) / longueur + P / 2 + q * longueur / 2 'calcul de la réaction d'équilibre verticale
        Dim M As Single
        Dim M_max As Single = 0

        Dim X As Single
        ' First pass samples 100 positions X = k * L / 99 for k = 0 to 99 only to find the largest
        ' absolute moment; the point-load term starts at k = 50, the first sample past mid-span.
        For k = 0 To 49
            X = k * longueur / 99
            M = ML + Rn * X - q * X ^ 2 / 2
            If Math.Abs(M) > M_max Then M_max = Math.Abs(M)
        Next
        For k = 50 To 99
            X = k * longueur / 99
            ' Right of mid-span the point load P adds the term -P * (X - L / 2).
            M = ML + Rn * X - q * X ^ 2 / 2 - P * (X - longueur / 2)
            If Math.Abs(M) > M_max Then M_max = Math.Abs(M)
        Next
        ' le calcul du moment maximum est effectué, on le stocke

        pts1(0).X = 100
        pts1(0).Y = hauteur / 2

        ' Left half of the curve: samples k = 0 to 49 are spread evenly in screen x from 100 to
        ' largeur / 2.
        For k = 0 To 49
            X = k * longueur / 99
            pts1(k + 1).X = 100 + (largeur / 2 - 100) * k / 49
            ' Moments are scaled so that the largest absolute value reaches 5 px from the box
            ' edge, with positive moments plotted above the axis because screen y grows downward.
            pts1(k + 1).Y = hauteur / 2 - (ML + Rn * X - q * X ^ 2 / 2) * (hauteur / 2 - 5) / M_max
        Next
        ' Right half: samples k = 49 to 98 are spread from largeur / 2 to largeur - 100 using the
        ' formula with the point-load term, filling pts1 indices 51 to 100.
        For k = 49 To 98
            X = k * longueur / 99
            pts1(k + 2).X = 100 + (largeur / 2 - 100) * k / 49
            pts1(k + 2).Y = hauteur / 2 - (ML + Rn * X - q * X ^ 2 / 2 - P * (X - longueur / 2)) * (hauteur / 2 - 5) / M_max
        Next
        ' Last point returns to the axis at the right support, closing the curve onto the beam
        ' line.
        pts1(101).X = largeur - 100
        pts1(101).Y = hauteur / 2
        e.Graphics.DrawLines(Pens.Red, pts1)

    End Sub
    'procedure de tracé des rectangles élémentaires

    Public Sub Def_mod(ByVal haut_PB As Single, ByVal larg_PB As Single, ByVal Mygraphics As System.Drawing.Graphics, ByVal position As Double, ByVal combinaison As Integer, Optional ByVal XLEFT As Single = 0, Optional ByVal YTOP As Single = 0)

        ' coef global d'agrandissement du dessin à l'échelle
        Dim coef As Double = 2 * (haut_PB - 60) / (3 * Profile_choisi.Section.Hauteur)

        ' Draws two polygons from the point table Res.def_mod for one position and load
        ' combination: black from columns 0 and 1, blue from columns 2 and 3. Values are
        ' multiplied by 1000 and by coef, which is two thirds of the scale used by Dessin, and are
        ' plotted about the box centre with y inverted. Any exception raised inside the Try is
        ' caught and ignored, so the method returns with whatever was drawn before the failing
        ' call.
        Try
            ' The two shape families read the columns differently: circular and elliptic shapes
            ' use column 1 (then 3) as screen x and column 0 (then 2) as screen y, with x added to
            ' the centre.
            If Profile_choisi.HS = "Circular" Or Profile_choisi.HS = "Elliptic" Then

                ' création du polygone pour le graphe Von Mises
                Dim Liste_coord As New List(Of PointF)
                Dim i As Integer = 0

                ' Points are read in index order until a row whose columns 0 and 1 are both
                ' exactly zero, so a point lying exactly at the origin ends the list.
                While Res.def_mod(position, combinaison, 0, i) <> 0 Or Res.def_mod(position, combinaison, 1, i) <> 0
                    Liste_coord.Add(New PointF(XLEFT + larg_PB / 2 + Res.def_mod(position, combinaison, 1, i) * 1000 * coef, YTOP + haut_PB / 2 - Res.def_mod(position, combinaison, 0, i) * 1000 * coef))
                    i += 1
                End While

                ' The list is copied into an array because DrawPolygon takes a PointF array.
                Dim Areas(Liste_coord.Count - 1) As PointF
                For k = 0 To Liste_coord.Count - 1
                    Areas(k).X = Liste_coord(k).X
                    Areas(k).Y = Liste_coord(k).Y
                Next
                Mygraphics.DrawPolygon(System.Drawing.Pens.Black, Areas)

                ' création du polygone pour le graphe longi normale

                Dim Liste_coord2 As New List(Of PointF)
                Dim j As Integer = 0

                ' The blue polygon stops at the same rows as the black one, since its loop also
                ' tests columns 0 and 1, so both polygons always have the same number of points.
                While Res.def_mod(position, combinaison, 0, j) <> 0 Or Res.def_mod(position, combinaison, 1, j) <> 0
                    Liste_coord2.Add(New PointF(XLEFT + larg_PB / 2 + Res.def_mod(position, combinaison, 3, j) * 1000 * coef, YTOP + haut_PB / 2 - Res.def_mod(position, combinaison, 2, j) * 1000 * coef))
                    j += 1
                End While

                Dim Areas2(Liste_coord2.Count - 1) As PointF
                For k = 0 To Liste_coord2.Count - 1
                    Areas2(k).X = Liste_coord2(k).X
                    Areas2(k).Y = Liste_coord2(k).Y
                Next
                Mygraphics.DrawPolygon(System.Drawing.Pens.Blue, Areas2)

            ElseIf Profile_choisi.HS = "Rectangular" Or Profile_choisi.HS = "Square" Then

                ' création du polygone pour le graphe Von Mises

                Dim Liste_coord3 As New List(Of PointF)
                Dim k As Integer = 0

                While Res.def_mod(position, combinaison, 0, k) <> 0 Or Res.def_mod(position, combinaison, 1, k) <> 0
                    ' Rectangular and square shapes take column 0 as x and subtract it from the
                    ' centre, mirroring the plot left to right, and take column 1 as y.
                    Liste_coord3.Add(New PointF(XLEFT + larg_PB / 2 - Res.def_mod(position, combinaison, 0, k) * 1000 * coef, YTOP + haut_PB / 2 - Res.def_mod(position, combinaison, 1, k) * 1000 * coef))
                    k += 1
                End While

                Dim Areas3(Liste_coord3.Count - 1) As PointF
                For k = 0 To Liste_coord3.Count - 1
                    Areas3(k).X = Liste_coord3(k).X
                    Areas3(k).Y = Liste_coord3(k).Y
                Next
                Mygraphics.DrawPolygon(System.Drawing.Pens.Black, Areas3)

                ' création du polygone pour le graphe longi normale
                Dim Liste_coord4 As New List(Of PointF)
                Dim l As Integer = 0

                While Res.def_mod(position, combinaison, 0, l) <> 0 Or Res.def_mod(position, combinaison, 1, l) <> 0
                    ' Blue polygon for these shapes: column 2 subtracted from the centre x, column
                    ' 3 as y, with the same termination rule on columns 0 and 1.
                    Liste_coord4.Add(New PointF(XLEFT + larg_PB / 2 - Res.def_mod(position, combinaison, 2, l) * 1000 * coef, YTOP + haut_PB / 2 - Res.def_mod(position, combinaison, 3, l) * 1000 * coef))
                    l += 1
                End While

                Dim Areas4(Liste_coord4.Count - 1) As PointF
                For m = 0 To Liste_coord4.Count - 1
                    Areas4(m).X = Liste_coord4(m).X
                    Areas4(m).Y = Liste_coord4(m).Y
                Next

                Mygraphics.DrawPolygon(System.Drawing.Pens.Blue, Areas4)
            End If
        Catch ex As Exception
        End Try
    End Sub

    'procedure de tracé des contraintes plastiques

    Public Sub Def_pla(ByVal position As Double, ByVal combinaison As Integer, ByVal hauteur_PB As Single, ByVal largeur_PB As Single, ByVal Mygraphics As System.Drawing.Graphics, Optional ByVal XLEFT As Single = 0, Optional ByVal YTOP As Single = 0)

        ' Draws the plastic stress state of the section for one position and combination: the
        ' external solver writes Cross_Section_Stresses.csv, and each row becomes one coloured
        ' cell in blue, red or green, followed by a two-box legend. The section drawing itself is
        ' not redrawn here; the cells use the same scale and centre as Dessin so they overlay it
        ' when both use the same box.
        Dim b As Double = Profile_choisi.Section.Largeur
        Dim h As Double = Profile_choisi.Section.Hauteur
        Dim t As Double = Profile_choisi.Section.Epaisseur

        ' When the three internal forces are all zero there is nothing to compute; the legend is
        ' skipped too, and no solver is run.
        If (Res.efforts(position, combinaison, 0) = 0 And Res.efforts(position, combinaison, 1) = 0 And Res.efforts(position, combinaison, 2) = 0) Then
            Exit Sub
        End If

        ' Circular and elliptic shapes go through the EHS solver and Trace_arc; rectangular and
        ' square shapes through the RHS solver and Trace_rectangle. Any other HS value draws only
        ' the legend.
        If Profile_choisi.HS = "Circular" Or Profile_choisi.HS = "Elliptic" Then

            Dim k_w, k_f As Integer

            'écriture du fichier d'entrée pour le calcul plastique
            Environment.CurrentDirectory = Path_WorkRep & "\" & "EHS_Plastic_Load_Parameter"

            ' The working directory is changed process-wide before this relative path is opened,
            ' and it stays changed after return. Every decimal is written with '.' by replacing
            ' ',' so the file reads the same whatever the current culture. The file is
            ' overwritten, not appended, and is closed before the solver runs, then the CSV below
            ' is read from the same directory.
            Using sw As New System.IO.StreamWriter("InputFile_PLP.txt", False, System.Text.Encoding.Default)
                sw.WriteLine(Replace((h - t) / 2000, ",", ".") & " " & Replace((b - t) / 2000, ",", ".") & " " & Replace(t / 1000, ",", ".") &
                             " " & Parametres_calcul.EHS_Pl_numbofwalls & " " &
                             Parametres_calcul.EHS_Pl_numboffibers)
                sw.WriteLine(Parametres_calcul.Young_modulus & " " & CStr(Profile_choisi.Nuance * 1000))
                ' Force order here is columns 0, 2, 1 of Res.efforts; Def_ela writes the same file
                ' with the order 0, 1, 2.
                sw.WriteLine(Replace(Res.efforts(position, combinaison, 0), ",", ".") & " " & Replace(Res.efforts(position, combinaison, 2), ",", ".") & " " & Replace(Res.efforts(position, combinaison, 1), ",", "."))
                ' Load-step and iteration settings for the solver, followed by the line "1".
                sw.WriteLine(Parametres_calcul.EHS_Pl_maxnumbloadsteps & " " & Replace(Parametres_calcul.EHS_Pl_alpha, ",", ".") & " " & Parametres_calcul.EHS_Pl_maxnumbitersteps & " " & Replace(Parametres_calcul.EHS_Pl_beta, ",", "."))
                sw.WriteLine("1")
            End Using
            ' Fichier chargé par EHS_Plastic_Load_Parameter
            ShellWait("EHS_Plastic_Load_Parameter.exe", "")  ' calcule les efforts plastiques

            ' la boucle ci dessous détermine les coordonnées des noeuds pour tous les angles théta entre 0 et 90°
            ' puis elle calcule la position du centre de chaque facette entre les noeuds i et i+1
            ' et l'angle par rapport à l'horizontale de la normale à la facette

            Dim Breaks(Parametres_calcul.EHS_Pl_numboffibers - 1, Parametres_calcul.EHS_Pl_numbofwalls / 4, 1) As Double
            Dim sigma_pl(Parametres_calcul.EHS_Pl_numboffibers - 1, Parametres_calcul.EHS_Pl_numbofwalls / 4 - 1, 2) As Double

            ' Fibre semi-axes step inward by t / 2 per fibre, starting t / 4 inside the outer
            ' face. Example: b 100, t 8 gives r1 = 48 for fibre 0 and 44 for fibre 1.
            For i = 0 To Parametres_calcul.EHS_Pl_numboffibers - 1
                Dim r1 As Double = b / 2 - (2 * i + 1) * t / 4
                Dim r2 As Double = h / 2 - (2 * i + 1) * t / 4
                Dim perimetre As Double = 0
                Dim theta As Double = 0
                Dim dtheta As Double = 0.0001
                ' Number of integration steps over 90°: round((π / 2) / 0.0001) = 15708.
                Dim num_integrales As Integer = Math.Round(PI / 2 / dtheta, 0)
                Dim dPT As Double = 0
                Dim cumul, rapport As Double
                Dim num_noeud As Integer

                'calcul du quart de périmètre de la fibre
                For n = 1 To num_integrales
                    ' Quarter perimeter by summing computeDPT over the steps. For a circle, r1 =
                    ' r2 = r, each term is r * (π / 2) / N and the sum is r * π / 2, the exact
                    ' quarter circumference.
                    theta += dtheta
                    dPT = computeDPT(r1, r2, theta, num_integrales)
                    perimetre += dPT
                Next

                theta = 0
                cumul = 0
                rapport = 0
                ' Node 0 is fixed at (r1, 0) on the horizontal axis; num_noeud is the next node to
                ' place.
                num_noeud = 1
                Breaks(i, 0, 0) = r1
                Breaks(i, 0, 1) = 0

                'répartition des noeuds à abscisse curviligne constante
                For n = 0 To num_integrales - 1
                    theta += dtheta
                    ' rapport is the fraction of the quarter perimeter covered so far, expressed
                    ' in segments. A node is placed the first time it reaches the next whole
                    ' number, giving segments of nearly equal arc length; the guard on num_noeud
                    ' stops before the last node, which is set below.
                    rapport = Parametres_calcul.EHS_Pl_numbofwalls / 4 * cumul / perimetre
                    If rapport >= num_noeud And num_noeud < Parametres_calcul.EHS_Pl_numbofwalls / 4 Then
                        Breaks(i, num_noeud, 0) = r1 * Math.Cos(theta)
                        Breaks(i, num_noeud, 1) = r2 * Math.Sin(theta)
                        num_noeud += 1
                    End If
                    cumul += computeDPT(r1, r2, theta, num_integrales)
                Next
                ' Last node is forced onto the vertical axis at (0, r2), so the quarter always
                ' ends exactly there whatever rounding the loop produced.
                Breaks(i, num_noeud, 0) = 0
                Breaks(i, num_noeud, 1) = r2

                'centres des facettes et angle des normales
                For j = 0 To Parametres_calcul.EHS_Pl_numbofwalls / 4 - 1
                    ' Segment midpoint and angle to the horizontal of the chord joining its two
                    ' nodes; the Abs keeps the angle between 0 and π / 2 because the table covers
                    ' a single quadrant.
                    sigma_pl(i, j, 0) = (Breaks(i, j, 0) + Breaks(i, j + 1, 0)) / 2
                    sigma_pl(i, j, 1) = (Breaks(i, j, 1) + Breaks(i, j + 1, 1)) / 2
                    sigma_pl(i, j, 2) = Math.Atan(Math.Abs((Breaks(i, j, 1) - Breaks(i, j + 1, 1)) / (Breaks(i, j, 0) - Breaks(i, j + 1, 0))))
                Next
            Next

            ' calcul des rayons moyens 

            Dim RM As Double = (b - t) / 2
            ' Mid-wall semi-axes. The perimeter p uses Ramanujan's approximation π(3(a + b) -
            ' √((3a + b)(a + 3b))); for a circle of radius r it gives π(6r - 4r) = 2πr.
            Dim RSM As Double = (h - t) / 2

            'calcul du périmetre

            Dim p As Double = PI * (3 * (RM + RSM) - ((3 * RM + RSM) * (3 * RSM + RM)) ^ 0.5)

            'calcul des dx et dy

            Dim dx As Double = p / Parametres_calcul.EHS_Pl_numbofwalls
            Dim dy As Double = t / Parametres_calcul.EHS_Pl_numboffibers

            ' Each CSV row is read as field 1 then field 0 for the coordinates, each times 1000,
            ' and field 2 for the stress; the loop ends when ReadLine returns Nothing.
            Using lecteur As New System.IO.StreamReader("Cross_Section_Stresses.csv", System.Text.Encoding.Default)
                Dim ligne As String
                Do
                    ligne = lecteur.ReadLine()
                    If ligne IsNot Nothing Then
                        Dim champs As String() = ligne.Split(",")
                        Dim X_pl As Double
                        Dim Y_pl As Double
                        Dim sigma_pl_max As Double
                        If MyConst.SEPARATEURDECIMAL = "." Then
                            X_pl = Convert.ToDouble(champs(1).Trim()) * 1000
                            Y_pl = Convert.ToDouble(champs(0).Trim()) * 1000
                            sigma_pl_max = Convert.ToDouble(champs(2).Trim())
                        Else
                            X_pl = Convert.ToDouble(Replace((champs(1).Trim()), ".", ",")) * 1000
                            Y_pl = Convert.ToDouble(Replace((champs(0).Trim()), ".", ",")) * 1000
                            sigma_pl_max = Convert.ToDouble(Replace((champs(2).Trim()), ".", ","))
                        End If
                        ' The plotted point is mirrored across an axis according to the sign of a
                        ' force component, so the coloured side follows the loading direction.
                        If Res.efforts(position, combinaison, 2) < 0 Then X_pl = -X_pl 'Responsable du changement de convention d'affichage
                        If Res.efforts(position, combinaison, 1) > 0 Then Y_pl = -Y_pl
                        k_w = 0
                        k_f = 0
                        ' déterminer le point le plus proche et associé à l'angle 
                        For i = 0 To Parametres_calcul.EHS_Pl_numboffibers - 1
                            For j = 0 To Parametres_calcul.EHS_Pl_numbofwalls / 4 - 1
                                ' Nearest segment midpoint to the point folded into the first
                                ' quadrant; the strict comparison keeps the first match on ties,
                                ' starting from fibre 0, segment 0.
                                If Math.Sqrt((sigma_pl(i, j, 0) - Math.Abs(X_pl)) ^ 2 + (sigma_pl(i, j, 1) - Math.Abs(Y_pl)) ^ 2) < Math.Sqrt((sigma_pl(k_w, k_f, 0) - Math.Abs(X_pl)) ^ 2 + (sigma_pl(k_w, k_f, 1) - Math.Abs(Y_pl)) ^ 2) Then
                                    k_f = j
                                    k_w = i
                                End If
                            Next
                        Next
                        ' The cell is oriented with the angle of that nearest segment.
                        Dim angle As Double = sigma_pl(k_w, k_f, 2)

                        ' Blue at or below the compressive limit -(Nuance - 1) * 1000, red at or above
                        ' the tensile limit +(Nuance - 1) * 1000, green otherwise.
                        If sigma_pl_max <= -(Profile_choisi.Nuance - 1) * 1000 Then
                            ' Trace_arc takes dy as the radial thickness and dx as the arc length
                            ' of the cell.
                            Trace_arc(X_pl, Y_pl, angle, dy, dx, Brushes.Blue, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                        ElseIf sigma_pl_max >= (Profile_choisi.Nuance - 1) * 1000 Then
                            Trace_arc(X_pl, Y_pl, angle, dy, dx, Brushes.Red, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                        Else
                            Trace_arc(X_pl, Y_pl, angle, dy, dx, Brushes.Green, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                        End If
                    End If
                Loop Until ligne Is Nothing
            End Using


        ElseIf Profile_choisi.HS = "Rectangular" Or Profile_choisi.HS = "Square" Then

            ' Mean of outer and inner corner radius, written to the solver and used for the corner
            ' zone limits below.
            Dim rayon_moy As Double = (Profile_choisi.Section.Rayon_out + Profile_choisi.Section.Rayon_int) / 2

            Environment.CurrentDirectory = Path_WorkRep & "\" & "RHS_Plastic_Load_Parameter"
            ' Same overwrite-then-run sequence as the EHS branch, with the RHS file layout:
            ' dimensions divided by 1000, three lines of fibre counts per zone, material, forces
            ' in column order 0, 1, 2, and solver settings.
            Using sw As New System.IO.StreamWriter("Input.txt", False, System.Text.Encoding.Default)
                sw.WriteLine(Replace(h / 1000, ",", ".") & " " & Replace(b / 1000, ",", ".") & " " & Replace(t / 1000, ",", ".") & " " & Replace(rayon_moy / 1000, ",", "."))
                sw.WriteLine(Parametres_calcul.numbfib_WaF & " " & Parametres_calcul.numbfib_WaW)
                sw.WriteLine(Parametres_calcul.numbfib_FaF & " " & Parametres_calcul.numbfib_FaW)
                sw.WriteLine(Parametres_calcul.numbfib_CaF & " " & Parametres_calcul.numbfib_CaW)
                sw.WriteLine(Parametres_calcul.Young_modulus & " " & CStr(Profile_choisi.Nuance * 1000))
                sw.WriteLine(Replace(Res.efforts(position, combinaison, 0), ",", ".") & " " & Replace(Res.efforts(position, combinaison, 1), ",", ".") & " " & Replace(Res.efforts(position, combinaison, 2), ",", "."))
                sw.WriteLine(Parametres_calcul.numbermax_loadsteps & " " & Replace(Parametres_calcul.alpha, ",", ".") & " " & Parametres_calcul.numbermax_iterperstep & " " & Replace(Parametres_calcul.beta, ",", "."))
                sw.WriteLine("1")
            End Using

            ' Fichier chargé par RHS_Plastic_Load_Parameter
            ShellWait("RHS_Plastic_Load_Parameter.exe", "")  ' calcule les efforts plastiques

            ' Here field 0 is x and field 1 is y, the reverse of the EHS branch.
            Using lecteur As New System.IO.StreamReader("Cross_Section_Stresses.csv", System.Text.Encoding.Default)
                Dim ligne As String
                Do
                    ligne = lecteur.ReadLine()
                    If ligne IsNot Nothing Then
                        Dim champs As String() = ligne.Split(",")
                        Dim X_pl As Double
                        Dim Y_pl As Double
                        Dim sigma_pl_max As Double
                        If MyConst.SEPARATEURDECIMAL = "." Then
                            X_pl = Convert.ToDouble(champs(0).Trim()) * 1000
                            Y_pl = Convert.ToDouble(champs(1).Trim()) * 1000
                            sigma_pl_max = Convert.ToDouble(champs(2).Trim())
                        Else
                            X_pl = Convert.ToDouble(Replace((champs(0).Trim()), ".", ",")) * 1000
                            Y_pl = Convert.ToDouble(Replace((champs(1).Trim()), ".", ",")) * 1000
                            sigma_pl_max = Convert.ToDouble(Replace((champs(2).Trim()), ".", ","))
                        End If
                        ' Mirroring signs are reversed compared with the EHS branch.
                        If Res.efforts(position, combinaison, 2) > 0 Then X_pl = -X_pl
                        If Res.efforts(position, combinaison, 1) < 0 Then Y_pl = -Y_pl

                        ' Zones are tested in order: corner, then web, then flange. Example: b
                        ' 100, t 5, rayon_moy 7.5 gives a corner limit |X| >= 40, and a web limit
                        ' |X| >= 45 for points outside the corners. A row matching none of the
                        ' three is not drawn.
                        If Math.Abs(X_pl) >= b / 2 - t / 2 - rayon_moy And Math.Abs(Y_pl) >= h / 2 - t / 2 - rayon_moy Then
                            ' Corner cells are sized as the corner extent rayon_moy + t / 2
                            ' divided by the corner fibre counts in each direction.
                            Dim x_reg_pl As Double = (rayon_moy + t / 2) / Parametres_calcul.numbfib_CaF ' largeur de l'élément régularisé
                            Dim y_reg_pl As Double = (rayon_moy + t / 2) / Parametres_calcul.numbfib_CaW
                            ' Colour uses exact equality with ±Nuance * 1000, so only stresses
                            ' written exactly at that value turn blue or red and every other value
                            ' is green.
                            If sigma_pl_max = -Profile_choisi.Nuance * 1000 Then
                                Trace_rectangle(X_pl, Y_pl, x_reg_pl, y_reg_pl, Brushes.Blue, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                                'Bleu par convention
                            ElseIf sigma_pl_max = Profile_choisi.Nuance * 1000 Then
                                Trace_rectangle(X_pl, Y_pl, x_reg_pl, y_reg_pl, Brushes.Red, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                                'Rouge par convention
                            Else
                                Trace_rectangle(X_pl, Y_pl, x_reg_pl, y_reg_pl, Brushes.Green, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                                'Vert
                            End If
                        ElseIf Math.Abs(X_pl) >= b / 2 - t Then
                            ' Web cells: thickness t split by numbfib_WaF across, and the straight
                            ' web length h - 2 * rayon_moy split by numbfib_WaW along.
                            Dim x_reg_pl As Double = t / Parametres_calcul.numbfib_WaF
                            Dim y_reg_pl As Double = (h - 2 * rayon_moy) / Parametres_calcul.numbfib_WaW
                            If sigma_pl_max = -Profile_choisi.Nuance * 1000 Then
                                Trace_rectangle(X_pl, Y_pl, x_reg_pl, y_reg_pl, Brushes.Blue, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                                'Bleu par convention
                            ElseIf sigma_pl_max = Profile_choisi.Nuance * 1000 Then
                                Trace_rectangle(X_pl, Y_pl, x_reg_pl, y_reg_pl, Brushes.Red, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                                'Rouge par convention
                            Else
                                Trace_rectangle(X_pl, Y_pl, x_reg_pl, y_reg_pl, Brushes.Green, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                                'Vert
                            End If
                        ElseIf Math.Abs(Y_pl) >= h / 2 - t Then
                            ' Flange cells: straight length b - 2 * rayon_moy split by
                            ' numbfib_FaF, thickness t split by numbfib_FaW.
                            Dim x_reg_pl As Double = (b - 2 * rayon_moy) / Parametres_calcul.numbfib_FaF
                            Dim y_reg_pl As Double = t / Parametres_calcul.numbfib_FaW
                            If sigma_pl_max = -Profile_choisi.Nuance * 1000 Then
                                Trace_rectangle(X_pl, Y_pl, x_reg_pl, y_reg_pl, Brushes.Blue, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                                'Bleu par convention
                            ElseIf sigma_pl_max = Profile_choisi.Nuance * 1000 Then
                                Trace_rectangle(X_pl, Y_pl, x_reg_pl, y_reg_pl, Brushes.Red, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                                'Rouge par convention
                            Else
                                Trace_rectangle(X_pl, Y_pl, x_reg_pl, y_reg_pl, Brushes.Green, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                                'Vert
                            End If
                        End If
                    End If
                Loop Until ligne Is Nothing
            End Using
        End If

        'trace de la legende

        Dim X_left As Integer = 20
        ' The legend is placed in box pixels but passed through Trace_rectangle, which works in
        ' section units, so pixel values are divided by coefaffich, the same scale Trace_rectangle
        ' multiplies by.
        Dim Y_top As Integer = 15
        Dim marge_leg As Integer = marge
        Dim coefaffich As Double = (hauteur_PB - 60) / Profile_choisi.Section.Hauteur
        ' Legend cell size 20 by 10 px converted to section units and rounded to an Integer.
        ' Example: scale 1.5 gives 13 and 7, drawn back as 19.5 by 10.5 px.
        Dim longueurintegral As Integer = 20 / coefaffich
        Dim hauteurintegral As Integer = 10 / coefaffich
        Dim coordleftrectangle1, coordtoprectangle1 As Single

        ' Trace: x = (-largeur_PB / 2 + 20) / coef maps back to XLEFT + 20, and y = (-hauteur_PB /
        ' 2 + 15) / coef maps, after Trace_rectangle negates y, to YTOP + hauteur_PB - 15; the two
        ' boxes are centred 15 px above the bottom edge, 30 px apart.
        coordleftrectangle1 = (-largeur_PB / 2 + X_left) / coefaffich
        coordtoprectangle1 = (-hauteur_PB / 2 + Y_top) / coefaffich

        Dim coordleftrectangle2, coordtoprectangle2 As Single

        coordleftrectangle2 = (-largeur_PB / 2 + X_left + marge_leg) / coefaffich
        coordtoprectangle2 = (-hauteur_PB / 2 + Y_top) / coefaffich

        Trace_rectangle(coordleftrectangle1, coordtoprectangle1, longueurintegral, hauteurintegral, Brushes.Blue, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP) 'trace d'un rectangle de valeurs positives bleu
        Trace_rectangle(coordleftrectangle2, coordtoprectangle2, longueurintegral, hauteurintegral, Brushes.Red, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP) 'trace d'un rectangle de valeurs négatives rouge
        Dim Police As New Font("Arial", 8, FontStyle.Regular)
        ' Labels printed under the two boxes: Nuance under the blue one and -Nuance under the red
        ' one.
        Mygraphics.DrawString(Profile_choisi.Nuance, Police, Brushes.Black, (XLEFT + 0.4 * X_left), (YTOP + hauteur_PB - 2.35 * Y_top)) 'Taille du texte
        Mygraphics.DrawString(-Profile_choisi.Nuance, Police, Brushes.Black, (XLEFT + 0.4 * X_left + marge_leg), (YTOP + hauteur_PB - 2.35 * Y_top)) 'Taille du texte

    End Sub
    ''' <summary>
    ''' Arc-length element of the ellipse x = r1 cos θ, y = r2 sin θ at θ, multiplied by the step (π
    ''' / 2) / num_integrales; summing it over the steps gives the quarter perimeter.
    ''' </summary>
    Private Function computeDPT(ByVal r1 As Double, ByVal r2 As Double, ByVal theta As Double, ByVal num_integrales As Double) As Double   ' PT signifie part de theta
        Dim part1, part2 As Double
        part1 = (r1 * Math.Sin(theta)) ^ 2
        part2 = (r2 * Math.Cos(theta)) ^ 2
        ' The step is recomputed from num_integrales rather than taken as 0.0001, so the terms sum
        ' over exactly 90°.
        Return ((part1 + part2) ^ 0.5) * PI / 2 / num_integrales
    End Function

    'procedure de tracé des rectangles élémentaires

    Public Sub Trace_rectangle(ByVal x As Double, ByVal y As Double, ByVal xr As Double, ByVal yr As Double, ByVal couleur As Brush, ByVal hauteur_PB As Single, ByVal largeur_PB As Single, ByVal Mygraphics As Graphics, Optional ByVal XLEFT As Single = 0, Optional ByVal YTOP As Single = 0)

        ' coef global d'agrandissement du dessin à l'échelle
        Dim coef As Double = (hauteur_PB - 60) / Profile_choisi.Section.Hauteur

        'trace du rectangle
        Dim rectangle(3) As PointF

        ' Fills an axis-aligned rectangle centred on (x, y) in section units, xr wide and yr tall,
        ' with y pointing up. Example: scale 1.5, box 400 by 300, x 10, y 20, xr 4, yr 2 gives
        ' corners from 212 to 218 in x and from 118.5 to 121.5 in y.
        rectangle(0).X = XLEFT + largeur_PB / 2 + coef * (x + xr / 2)
        rectangle(0).Y = YTOP + hauteur_PB / 2 + coef * (-y + yr / 2)
        rectangle(1).X = XLEFT + largeur_PB / 2 + coef * (x + xr / 2)
        rectangle(1).Y = YTOP + hauteur_PB / 2 + coef * (-y - yr / 2)
        rectangle(2).X = XLEFT + largeur_PB / 2 + coef * (x - xr / 2)
        rectangle(2).Y = YTOP + hauteur_PB / 2 + coef * (-y - yr / 2)
        rectangle(3).X = XLEFT + largeur_PB / 2 + coef * (x - xr / 2)
        rectangle(3).Y = YTOP + hauteur_PB / 2 + coef * (-y + yr / 2)
        Mygraphics.FillPolygon(couleur, rectangle)
    End Sub

    'procedure de tracé des arcs de cercle élementaires

    Public Sub Trace_arc(ByVal x As Double, ByVal y As Double, ByVal angle As Double, ByVal rayon As Double, ByVal arc As Double, ByVal couleur As Brush, ByVal hauteur_PB As Single, ByVal largeur_PB As Single, ByVal Mygraphics As Graphics, Optional ByVal XLEFT As Single = 0, Optional ByVal YTOP As Single = 0)

        ' coef global d'agrandissement du dessin à l'échelle
        Dim coef As Double = (hauteur_PB - 60) / Profile_choisi.Section.Hauteur
        ' Points on the vertical axis (x = 0) are skipped, and points with y = 0 match none of the
        ' quadrant branches below, so neither draws a cell.
        If x = 0 Then
            Exit Sub
        End If

        Dim arc1, arc2, r_int, r_ext As Double

        ' The cell spans half the arc length on each side of the point along the wall and half the
        ' radial thickness on each side across it.
        arc1 = -arc / 2 'On calcule les coordonnées pour répartir l'arc de part et d'autre de la coordonnée (x,y)
        arc2 = arc / 2

        ' r_int and r_ext are the inner and outer offsets across the wall, -rayon / 2 and +rayon /
        ' 2.
        r_int = -rayon / 2
        r_ext = rayon / 2

        ' calcul des coordonnées du rectangle elementaire

        Dim polygone(3) As PointF

        ' For x > 0, y > 0 the direction along the wall is (cos a, -sin a) and the direction
        ' across it is (sin a, cos a) in section coordinates, with y flipped to screen by the
        ' minus sign; the four corners go inner-start, inner-end, outer-end, outer-start.
        If x > 0 And y > 0 Then '3ème quadrant par défaut
            polygone(0).X = XLEFT + largeur_PB / 2 + coef * (x + arc1 * Math.Cos(angle) + r_int * Math.Sin(angle))
            polygone(0).Y = YTOP + hauteur_PB / 2 - coef * (y - arc1 * Math.Sin(angle) + r_int * Math.Cos(angle))
            polygone(1).X = XLEFT + largeur_PB / 2 + coef * (x + arc2 * Math.Cos(angle) + r_int * Math.Sin(angle))
            polygone(1).Y = YTOP + hauteur_PB / 2 - coef * (y - arc2 * Math.Sin(angle) + r_int * Math.Cos(angle))
            polygone(2).X = XLEFT + largeur_PB / 2 + coef * (x + arc2 * Math.Cos(angle) + r_ext * Math.Sin(angle))
            polygone(2).Y = YTOP + hauteur_PB / 2 - coef * (y - arc2 * Math.Sin(angle) + r_ext * Math.Cos(angle))
            polygone(3).X = XLEFT + largeur_PB / 2 + coef * (x + arc1 * Math.Cos(angle) + r_ext * Math.Sin(angle))
            polygone(3).Y = YTOP + hauteur_PB / 2 - coef * (y - arc1 * Math.Sin(angle) + r_ext * Math.Cos(angle))
            Mygraphics.FillPolygon(couleur, polygone)

        ElseIf x > 0 And y < 0 Then '4ème quadrant 
            ' For x > 0, y < 0 the signs of the along-wall offset and the vertical across-wall
            ' offset change, mirroring the first-quadrant cell across the horizontal axis.
            polygone(0).X = XLEFT + largeur_PB / 2 + coef * (x - arc1 * Math.Cos(angle) + r_int * Math.Sin(angle))
            polygone(0).Y = YTOP + hauteur_PB / 2 - coef * (y - arc1 * Math.Sin(angle) - r_int * Math.Cos(angle))
            polygone(1).X = XLEFT + largeur_PB / 2 + coef * (x - arc2 * Math.Cos(angle) + r_int * Math.Sin(angle))
            polygone(1).Y = YTOP + hauteur_PB / 2 - coef * (y - arc2 * Math.Sin(angle) - r_int * Math.Cos(angle))
            polygone(2).X = XLEFT + largeur_PB / 2 + coef * (x - arc2 * Math.Cos(angle) + r_ext * Math.Sin(angle))
            polygone(2).Y = YTOP + hauteur_PB / 2 - coef * (y - arc2 * Math.Sin(angle) - r_ext * Math.Cos(angle))
            polygone(3).X = XLEFT + largeur_PB / 2 + coef * (x - arc1 * Math.Cos(angle) + r_ext * Math.Sin(angle))
            polygone(3).Y = YTOP + hauteur_PB / 2 - coef * (y - arc1 * Math.Sin(angle) - r_ext * Math.Cos(angle))
            Mygraphics.FillPolygon(couleur, polygone)

        ElseIf x < 0 And y < 0 Then '1er quadrant 
            ' For x < 0, y < 0 both components of the first-quadrant cell are mirrored, giving a
            ' point reflection through the centre.
            polygone(0).X = XLEFT + largeur_PB / 2 + coef * (x - arc1 * Math.Cos(angle) - r_int * Math.Sin(angle))
            polygone(0).Y = YTOP + hauteur_PB / 2 - coef * (y + arc1 * Math.Sin(angle) - r_int * Math.Cos(angle))
            polygone(1).X = XLEFT + largeur_PB / 2 + coef * (x - arc2 * Math.Cos(angle) - r_int * Math.Sin(angle))
            polygone(1).Y = YTOP + hauteur_PB / 2 - coef * (y + arc2 * Math.Sin(angle) - r_int * Math.Cos(angle))
            polygone(2).X = XLEFT + largeur_PB / 2 + coef * (x - arc2 * Math.Cos(angle) - r_ext * Math.Sin(angle))
            polygone(2).Y = YTOP + hauteur_PB / 2 - coef * (y + arc2 * Math.Sin(angle) - r_ext * Math.Cos(angle))
            polygone(3).X = XLEFT + largeur_PB / 2 + coef * (x - arc1 * Math.Cos(angle) - r_ext * Math.Sin(angle))
            polygone(3).Y = YTOP + hauteur_PB / 2 - coef * (y + arc1 * Math.Sin(angle) - r_ext * Math.Cos(angle))
            Mygraphics.FillPolygon(couleur, polygone)

        ElseIf x < 0 And y > 0 Then '2éme quadrant 
            ' For x < 0, y > 0 the cell is mirrored across the vertical axis.
            polygone(0).X = XLEFT + largeur_PB / 2 + coef * (x + arc1 * Math.Cos(angle) - r_int * Math.Sin(angle))
            polygone(0).Y = YTOP + hauteur_PB / 2 - coef * (y + arc1 * Math.Sin(angle) + r_int * Math.Cos(angle))
            polygone(1).X = XLEFT + largeur_PB / 2 + coef * (x + arc2 * Math.Cos(angle) - r_int * Math.Sin(angle))
            polygone(1).Y = YTOP + hauteur_PB / 2 - coef * (y + arc2 * Math.Sin(angle) + r_int * Math.Cos(angle))
            polygone(2).X = XLEFT + largeur_PB / 2 + coef * (x + arc2 * Math.Cos(angle) - r_ext * Math.Sin(angle))
            polygone(2).Y = YTOP + hauteur_PB / 2 - coef * (y + arc2 * Math.Sin(angle) + r_ext * Math.Cos(angle))
            polygone(3).X = XLEFT + largeur_PB / 2 + coef * (x + arc1 * Math.Cos(angle) - r_ext * Math.Sin(angle))
            polygone(3).Y = YTOP + hauteur_PB / 2 - coef * (y + arc1 * Math.Sin(angle) + r_ext * Math.Cos(angle))
            Mygraphics.FillPolygon(couleur, polygone)
        End If
    End Sub

    'procedure de tracé des contraintes elastiques

    Public Sub Def_ela(ByVal position As Double, ByVal combinaison As Integer, ByVal hauteur_PB As Single, ByVal largeur_PB As Single, ByVal Mygraphics As System.Drawing.Graphics, Optional ByVal XLEFT As Single = 0, Optional ByVal YTOP As Single = 0)

        ' Draws the elastic stress state for one position and combination as shaded cells: the
        ' solver is run only to produce the cell positions in Cross_Section_Stresses.csv, and each
        ' cell's stress is computed here from N, VY and VZ with the section properties. Shades run
        ' from light to full red for positive stresses and to full blue for negative ones,
        ' relative to an estimated maximum, then a legend shows the darkest shades used with the
        ' extreme values.
        Dim b As Double = Profile_choisi.Section.Largeur
        Dim h As Double = Profile_choisi.Section.Hauteur
        Dim t As Double = Profile_choisi.Section.Epaisseur
        Dim Y_coord As Double = (b - t) / 2
        Dim Z_coord As Double = (h - t) / 2
        Dim N As Double = Res.efforts(position, combinaison, 0)
        Dim VY As Double = Res.efforts(position, combinaison, 1)
        Dim VZ As Double = Res.efforts(position, combinaison, 2)

        ' The extremes are reset before the zero-force check, so on an early exit Res.sigma_el_min
        ' and Res.sigma_el_max are both 0.
        Res.sigma_el_min = 0 : Res.sigma_el_max = 0
        ' valueCorG and valueCorB track the smallest, darkest green/blue component used by a
        ' positive or negative cell; they stay 255, giving white legend boxes, when no stress of
        ' that sign is drawn.
        Dim valueCorG As Integer = 255 '
        Dim valueCorB As Integer = 255 'valeur du bleu et du vert dans la couleur

        If Res.efforts(position, combinaison, 0) = 0 And Res.efforts(position, combinaison, 1) = 0 And Res.efforts(position, combinaison, 2) = 0 Then
            Exit Sub
        End If

        If Profile_choisi.HS = "Circular" Or Profile_choisi.HS = "Elliptic" Then

            ' Lightest shade component: the first band gets 200, and the strongest band 0.
            Dim adjustment As Single = 200 'Ajustement des couleurs avec le numéro de la boucle

            Dim Aire_section As Double = AireEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur,
                                                Profile_choisi.Section.Epaisseur)
            Dim Inertie_e_yy As Double = Inertie_yyEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur,
                                                      Profile_choisi.Section.Epaisseur)
            Dim Inertie_e_zz As Double = Inertie_zzEHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur,
                                                      Profile_choisi.Section.Epaisseur)

            'écriture du fichier input.txt pour le calcul de la cross-section élastique
            Environment.CurrentDirectory = Path_WorkRep & "\" & "EHS_Plastic_Load_Parameter"


            ' Same solver input file and run sequence as Def_pla's EHS branch, except for the
            ' force order.
            Using sw As New System.IO.StreamWriter("InputFile_PLP.txt", False, System.Text.Encoding.Default)

                ' Mid-wall semi-axes and the thickness, divided by 1000, as Def_pla writes them.
                sw.WriteLine(Replace((h - t) / 2000, ",", ".") & " " & Replace((b - t) / 2000, ",", ".") & " " & Replace(t / 1000, ",", ".") &
                             " " & Parametres_calcul.EHS_Pl_numbofwalls & " " &
                             Parametres_calcul.EHS_Pl_numboffibers)
                sw.WriteLine(Parametres_calcul.Young_modulus & " " & CStr(Profile_choisi.Nuance * 1000))
                ' Forces written in column order 0, 1, 2.
                sw.WriteLine(Replace(Res.efforts(position, combinaison, 0), ",", ".") & " " & Replace(Res.efforts(position, combinaison, 1), ",", ".") & " " & Replace(Res.efforts(position, combinaison, 2), ",", "."))
                sw.WriteLine(Parametres_calcul.EHS_Pl_maxnumbloadsteps & " " & Replace(Parametres_calcul.EHS_Pl_alpha, ",", ".") & " " & Parametres_calcul.EHS_Pl_maxnumbitersteps & " " & Replace(Parametres_calcul.EHS_Pl_beta, ",", "."))
                sw.WriteLine("1")
            End Using
            ' Fichier chargé par EHS_Plastic_Load_Parameter
            ShellWait("EHS_Plastic_Load_Parameter.exe", "")  ' calcule les efforts plastiques

            ' recherche de sigma_max pour la normalisation des contraintes

            Using lecteur As New System.IO.StreamReader("Cross_Section_Stresses.csv", System.Text.Encoding.Default)
                Dim ligne As String
                Dim Max_sigma_el_abs As Double = 0
                Dim sigma_elt As Double
                Dim Y_la As Double = (b - t) / 2
                Dim Z_la As Double = (h - t) / 2
                ' 31 sample points on the quarter mid-wall ellipse, one every π / 2 / 30, which is
                ' 3°.
                Dim num_div As Integer = 31

                Dim breaks_CG(num_div - 1, 1) As Double

                'calcul des valeurs max des contraintes élastiques dans la cross-section (symétrie imposée)

                For i = 0 To num_div - 1
                    Dim deltatheta As Double = PI / 2 / (num_div - 1)
                    breaks_CG(i, 0) = Y_la * Math.Cos(i * deltatheta)
                    breaks_CG(i, 1) = Z_la * Math.Sin(i * deltatheta)
                    ' Sum of absolute axial and bending terms at each sample, so the largest value
                    ' bounds the magnitude of the signed stress computed below at those points;
                    ' the factors 10000 and 100000 are the same ones used for each cell.
                    sigma_elt = Math.Abs(N / Aire_section) * 10000 + (Math.Abs(VY * breaks_CG(i, 1) / Inertie_e_yy) + Math.Abs(VZ * breaks_CG(i, 0) / Inertie_e_zz)) * 100000

                    If sigma_elt > Max_sigma_el_abs Then
                        Max_sigma_el_abs = sigma_elt
                    End If
                Next

                'création du tableau des noeuds et du tableau des centres et des normales

                Dim Breaks(Parametres_calcul.EHS_Pl_numboffibers - 1, Parametres_calcul.EHS_Pl_numbofwalls / 4, 1) As Double
                ' Same node and segment tables as Def_pla, rebuilt here so this method does not
                ' depend on a previous Def_pla call.
                Dim sigma_el(Parametres_calcul.EHS_Pl_numboffibers - 1, Parametres_calcul.EHS_Pl_numbofwalls / 4 - 1, 2) As Double

                For i = 0 To Parametres_calcul.EHS_Pl_numboffibers - 1
                    Dim r1 As Double = b / 2 - (2 * i + 1) * t / 4
                    Dim r2 As Double = h / 2 - (2 * i + 1) * t / 4
                    Dim perimetre As Double = 0
                    Dim theta As Double = 0
                    Dim dtheta As Double = 0.0001
                    Dim num_integrales As Integer = Math.Round(PI / 2 / dtheta, 0)
                    Dim dPT As Double = 0
                    Dim cumul, rapport As Double
                    Dim num_noeud As Integer

                    'calcul du quart de périmètre de la fibre
                    For k As Integer = 1 To num_integrales
                        theta += dtheta
                        dPT = computeDPT(r1, r2, theta, num_integrales)
                        perimetre += dPT
                    Next

                    theta = 0
                    cumul = 0
                    rapport = 0
                    num_noeud = 1
                    Breaks(i, 0, 0) = r1
                    Breaks(i, 0, 1) = 0

                    'répartition des noeuds à abscisse curviligne constante
                    For k As Integer = 0 To num_integrales - 1
                        theta += dtheta
                        rapport = Parametres_calcul.EHS_Pl_numbofwalls / 4 * cumul / perimetre
                        If rapport >= num_noeud And num_noeud < Parametres_calcul.EHS_Pl_numbofwalls / 4 Then
                            Breaks(i, num_noeud, 0) = r1 * Math.Cos(theta)
                            Breaks(i, num_noeud, 1) = r2 * Math.Sin(theta)
                            num_noeud += 1
                        End If
                        cumul += computeDPT(r1, r2, theta, num_integrales)
                    Next
                    Breaks(i, num_noeud, 0) = 0
                    Breaks(i, num_noeud, 1) = r2

                    'chargement des coordonnées des centres et des normales
                    For j = 0 To Parametres_calcul.EHS_Pl_numbofwalls / 4 - 1
                        sigma_el(i, j, 0) = (Breaks(i, j, 0) + Breaks(i, j + 1, 0)) / 2
                        sigma_el(i, j, 1) = (Breaks(i, j, 1) + Breaks(i, j + 1, 1)) / 2
                        sigma_el(i, j, 2) = Math.Atan(Math.Abs((Breaks(i, j, 1) - Breaks(i, j + 1, 1)) / (Breaks(i, j, 0) - Breaks(i, j + 1, 0))))
                    Next
                Next

                ' calcul d'un gradient pour exprimer la contrainte élastique

                'Position du point dans le plan X_el, Y_el

                Dim b_el As Double = (b - t) / 2
                Dim h_el As Double = (h - t) / 2

                'calcul du périmetre

                Dim p_el As Double = PI * (3 * (b_el + h_el) - ((3 * b_el + h_el) * (3 * h_el + b_el)) ^ 0.5)

                'calcul des dx et dy

                Dim dx_el As Double = p_el / Parametres_calcul.EHS_Pl_numbofwalls
                Dim dy_el As Double = t / Parametres_calcul.EHS_Pl_numboffibers

                ' From here num_div is the number of colour bands, 21, not the sample count.
                num_div = 21

                Do
                    ligne = lecteur.ReadLine()
                    If ligne IsNot Nothing Then
                        Dim champs As String() = ligne.Split(",")
                        Dim X_el As Double
                        Dim Y_el As Double
                        If MyConst.SEPARATEURDECIMAL = "." Then
                            ' Field 1 is x and field 0 is y, as in Def_pla's EHS branch; no sign
                            ' mirroring is applied here because the sign is already carried by the
                            ' stress formula below.
                            X_el = Convert.ToDouble(champs(1).Trim()) * 1000
                            Y_el = Convert.ToDouble(champs(0).Trim()) * 1000
                        Else
                            X_el = Convert.ToDouble(Replace((champs(1).Trim()), ".", ",")) * 1000
                            Y_el = Convert.ToDouble(Replace((champs(0).Trim()), ".", ",")) * 1000
                        End If

                        ' détermination du point le plus proche et associé à l'angle 

                        Dim k_w As Integer = 0
                        Dim k_f As Integer = 0

                        For i = 0 To Parametres_calcul.EHS_Pl_numboffibers - 1
                            For j = 0 To Parametres_calcul.EHS_Pl_numbofwalls / 4 - 1
                                If Math.Sqrt((sigma_el(i, j, 0) - Math.Abs(X_el)) ^ 2 + (sigma_el(i, j, 1) - Math.Abs(Y_el)) ^ 2) <
                                    Math.Sqrt((sigma_el(k_w, k_f, 0) - Math.Abs(X_el)) ^ 2 + (sigma_el(k_w, k_f, 1) - Math.Abs(Y_el)) ^ 2) Then
                                    k_f = j
                                    k_w = i
                                End If
                            Next
                        Next

                        Dim angle As Double = sigma_el(k_w, k_f, 2)
                        ' Signed stress at the row's position, with axial force and both bending
                        ' terms; the same expression is used in the rectangular branch with that
                        ' section's area and inertias.
                        Dim sigma_el_eff As Double = -N / Aire_section * 10000 + (-VY * Y_el / Inertie_e_yy + -VZ * X_el / Inertie_e_zz) * 100000

                        'mise à jour des contraintes max et min
                        If sigma_el_eff < Res.sigma_el_min Then Res.sigma_el_min = sigma_el_eff
                        ' The running extremes are kept in Res for the legend labels and for code
                        ' elsewhere.
                        If sigma_el_eff > Res.sigma_el_max Then Res.sigma_el_max = sigma_el_eff

                        'choix de la couleur
                        Dim ColorE As New SolidBrush(Color.Green)
                        ' A positive ratio gives a red shade, a negative ratio a blue one, and an
                        ' exact zero keeps the default green brush.
                        If sigma_el_eff / Max_sigma_el_abs > 0.0 Then
                            'la contrainte est positive
                            Dim deltaCoef As Double = 1 / num_div
                            Dim rang As Integer = 1
                            ' Finds the smallest band rang with ratio <= rang / 21. Example: ratio
                            ' 0.5 stops at rang 11, since 11 / 21 ≈ 0.524.
                            While ((sigma_el_eff / Max_sigma_el_abs > deltaCoef))
                                rang += 1
                                deltaCoef = rang * 1 / num_div
                            End While
                            deltaCoef = Math.Min(deltaCoef, 1)
                            ' Simplifies to 10 * (21 - rang): rang 11 gives 100, rang 1 gives 200,
                            ' and any ratio above 1 gives 0 because deltaCoef is capped at 1.
                            Dim valueG As Integer = Math.Round(num_div * adjustment * (1 - deltaCoef) / (num_div - 1))
                            If valueG < valueCorG Then valueCorG = valueG
                            Dim couleur As Color = Color.FromArgb(255, valueG, valueG)
                            ColorE.Color = couleur
                            'trace de l'arc élémentaire
                            Trace_arc(X_el, Y_el, angle, dy_el, dx_el, ColorE, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)

                        ElseIf sigma_el_eff / Max_sigma_el_abs < 0.0 Then
                            ' The stress is made positive so that the same band search serves the
                            ' negative side.
                            sigma_el_eff = -sigma_el_eff
                            'la contrainte est négative
                            Dim deltaCoef As Double = 1 / num_div
                            Dim rang As Integer = 1
                            While ((sigma_el_eff / Max_sigma_el_abs > deltaCoef))
                                rang += 1
                                deltaCoef = rang * 1 / num_div
                            End While
                            deltaCoef = Math.Min(deltaCoef, 1)
                            Dim valueB As Integer = Math.Round(num_div * adjustment * (1 - deltaCoef) / (num_div - 1))
                            If valueB < valueCorB Then valueCorB = valueB
                            Dim couleur As Color = Color.FromArgb(valueB, valueB, 255)
                            ColorE.Color = couleur
                            'trace de l'arc élémentaire
                            Trace_arc(X_el, Y_el, angle, dy_el, dx_el, ColorE, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)

                        Else
                            'trace de l'arc élémentaire
                            Trace_arc(X_el, Y_el, angle, dy_el, dx_el, ColorE, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)

                        End If
                        ' The brush is created and disposed for each row, after its cell is drawn.
                        ColorE.Dispose()

                    End If
                Loop Until ligne Is Nothing
            End Using

        ElseIf Profile_choisi.HS = "Rectangular" Or Profile_choisi.HS = "Square" Then


            ' Rectangular and square sections use the RHS solver for the cell positions and the
            ' RHS area and inertias for the stresses.
            Dim rayon_moy As Double = (Profile_choisi.Section.Rayon_out + Profile_choisi.Section.Rayon_int) / 2
            ' Area and inertias take the inner and outer corner radii, unlike the EHS functions.
            Dim Aire_section_rhs As Double = AireRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur,
                                                    Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int,
                                                    Profile_choisi.Section.Rayon_out)
            Dim Inertie_r_yy As Double = Inertie_yyRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur,
                                                      Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int,
                                                      Profile_choisi.Section.Rayon_out)
            Dim Inertie_r_zz As Double = Inertie_zzRHS(Profile_choisi.Section.Hauteur, Profile_choisi.Section.Largeur,
                                                      Profile_choisi.Section.Epaisseur, Profile_choisi.Section.Rayon_int,
                                                      Profile_choisi.Section.Rayon_out)

            'Ecriture du fichier input.txt pour le calcul de la cross-section élastique

            Environment.CurrentDirectory = Path_WorkRep & "\" & "RHS_Plastic_Load_Parameter"

            ' Same RHS input file as in Def_pla, written before the solver run.
            Using sw As New System.IO.StreamWriter("Input.txt", False, System.Text.Encoding.Default)

                sw.WriteLine(Replace(h / 1000, ",", ".") & " " & Replace(b / 1000, ",", ".") & " " & Replace(t / 1000, ",", ".") &
                             " " & Replace(rayon_moy / 1000, ",", "."))
                sw.WriteLine(Parametres_calcul.numbfib_WaF & " " & Parametres_calcul.numbfib_WaW)
                sw.WriteLine(Parametres_calcul.numbfib_FaF & " " & Parametres_calcul.numbfib_FaW)
                sw.WriteLine(Parametres_calcul.numbfib_CaF & " " & Parametres_calcul.numbfib_CaW)
                sw.WriteLine(Parametres_calcul.Young_modulus & " " & CStr(Profile_choisi.Nuance * 1000))
                sw.WriteLine(Replace(Res.efforts(position, combinaison, 0), ",", ".") & " " & Replace(Res.efforts(position, combinaison, 1), ",", ".") & " " & Replace(Res.efforts(position, combinaison, 2), ",", "."))
                sw.WriteLine(Parametres_calcul.numbermax_loadsteps & " " & Replace(Parametres_calcul.alpha, ",", ".") & " " & Parametres_calcul.numbermax_iterperstep & " " & Replace(Parametres_calcul.beta, ",", "."))
                sw.WriteLine("1")
            End Using
            ' Fichier chargé par RHS_Plastic_Load_Parameter
            ShellWait("RHS_Plastic_Load_Parameter.exe", "")  ' calcule les efforts plastiques

            Using lecteur As New System.IO.StreamReader("Cross_Section_Stresses.csv", System.Text.Encoding.Default)
                Dim ligne As String


                'calcul du max de la contrainte élastique aux bords

                Dim Max_sigma_el_abs As Double = Math.Abs(N / Aire_section_rhs) * 10000 + (Math.Abs(VY * Z_coord / Inertie_r_yy) + Math.Abs(VZ * Y_coord / Inertie_r_zz)) * 100000
                ' The estimated maximum just above is taken only at the mid-wall corner (Y_coord,
                ' Z_coord) rather than sampled; band settings match the EHS branch, 200 and 21
                ' bands.
                Dim adjust As Single = 200 'Ajustement des couleurs avec le numéro de la boucle
                Dim num_div As Integer = 21

                Do
                    ligne = lecteur.ReadLine()
                    If ligne IsNot Nothing Then
                        Dim champs As String() = ligne.Split(",")
                        Dim X_el, Y_el As Double
                        If MyConst.SEPARATEURDECIMAL = "." Then
                            X_el = Convert.ToDouble(champs(0).Trim()) * 1000
                            Y_el = Convert.ToDouble(champs(1).Trim()) * 1000
                        Else
                            X_el = Convert.ToDouble(Replace((champs(0).Trim()), ".", ",")) * 1000
                            Y_el = Convert.ToDouble(Replace((champs(1).Trim()), ".", ",")) * 1000
                        End If
                        ' Field 0 is x and field 1 is y here, and the same signed stress formula
                        ' is used.
                        Dim sigma_el_eff As Double = -N / Aire_section_rhs * 10000 + (-VY * Y_el / Inertie_r_yy + -VZ * X_el / Inertie_r_zz) * 100000

                        'mise à jour des contraintes max et min
                        If sigma_el_eff < Res.sigma_el_min Then Res.sigma_el_min = sigma_el_eff
                        If sigma_el_eff > Res.sigma_el_max Then Res.sigma_el_max = sigma_el_eff

                        'choix de la couleur
                        Dim ColorE As New SolidBrush(Color.Green)

                        ' Same zone tests and cell sizes as Def_pla's rectangular branch; within
                        ' each zone the colour is banded exactly as in the EHS branch.
                        If Math.Abs(X_el) >= b / 2 - t / 2 - rayon_moy And Math.Abs(Y_el) >= h / 2 - t / 2 - rayon_moy Then
                            Dim x_reg_pl As Double = ((rayon_moy + t / 2) / Parametres_calcul.numbfib_CaF) ' largeur de l'élément régularisé
                            Dim y_reg_pl As Double = (rayon_moy + t / 2) / Parametres_calcul.numbfib_CaW

                            If sigma_el_eff / Max_sigma_el_abs > 0.0 Then
                                'la contrainte est positive
                                Dim deltaCoef As Double = 1 / num_div
                                Dim rang As Integer = 1
                                While ((sigma_el_eff / Max_sigma_el_abs > deltaCoef))
                                    rang += 1
                                    deltaCoef = rang * 1 / num_div
                                End While
                                deltaCoef = Math.Min(deltaCoef, 1)
                                Dim valueG As Integer = Math.Round(num_div * adjust * (1 - deltaCoef) / (num_div - 1))
                                If valueG < valueCorG Then valueCorG = valueG
                                Dim couleur As Color = Color.FromArgb(255, valueG, valueG)
                                ColorE.Color = couleur
                                Trace_rectangle(X_el, Y_el, x_reg_pl, y_reg_pl, ColorE, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                                'valueCorG est utilisé pour la légende

                            ElseIf sigma_el_eff / Max_sigma_el_abs < 0.0 Then
                                'la contrainte est négative
                                sigma_el_eff = -sigma_el_eff
                                Dim deltaCoef As Double = 1 / num_div
                                Dim rang As Integer = 1
                                While ((sigma_el_eff / Max_sigma_el_abs > deltaCoef))
                                    rang += 1
                                    deltaCoef = rang * 1 / num_div
                                End While
                                deltaCoef = Math.Min(deltaCoef, 1)
                                Dim valueB As Integer = Math.Round(num_div * adjust * (1 - deltaCoef) / (num_div - 1))
                                If valueB < valueCorB Then valueCorB = valueB
                                Dim couleur As Color = Color.FromArgb(valueB, valueB, 255)
                                ColorE.Color = couleur
                                Trace_rectangle(X_el, Y_el, x_reg_pl, y_reg_pl, ColorE, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                                'valueCorB est utilisé pour la légende

                            Else
                                Trace_rectangle(X_el, Y_el, x_reg_pl, y_reg_pl, ColorE, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                            End If

                        ElseIf Math.Abs(X_el) >= b / 2 - t Then
                            ' Web zone cells.
                            Dim x_reg_pl As Double = t / Parametres_calcul.numbfib_WaF
                            Dim y_reg_pl As Double = (h - 2 * rayon_moy) / Parametres_calcul.numbfib_WaW
                            If sigma_el_eff / Max_sigma_el_abs > 0.0 Then
                                'la contrainte est positive
                                Dim deltaCoef As Double = 1 / num_div
                                Dim rang As Integer = 1
                                While ((sigma_el_eff / Max_sigma_el_abs > deltaCoef))
                                    rang += 1
                                    deltaCoef = rang * 1 / num_div
                                End While
                                deltaCoef = Math.Min(deltaCoef, 1)
                                Dim valueG As Integer = Math.Round(num_div * adjust * (1 - deltaCoef) / (num_div - 1))
                                If valueG < valueCorG Then valueCorG = valueG
                                Dim couleur As Color = Color.FromArgb(255, valueG, valueG)
                                ColorE.Color = couleur
                                Trace_rectangle(X_el, Y_el, x_reg_pl, y_reg_pl, ColorE, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                                'valueCorG est utilisé pour la légende

                            ElseIf sigma_el_eff / Max_sigma_el_abs < 0.0 Then
                                'la contrainte est négative
                                sigma_el_eff = -sigma_el_eff
                                Dim deltaCoef As Double = 1 / num_div
                                Dim rang As Integer = 1
                                While ((sigma_el_eff / Max_sigma_el_abs > deltaCoef))
                                    rang += 1
                                    deltaCoef = rang * 1 / num_div
                                End While
                                deltaCoef = Math.Min(deltaCoef, 1)
                                Dim valueB As Integer = Math.Round(num_div * adjust * (1 - deltaCoef) / (num_div - 1))
                                If valueB < valueCorB Then valueCorB = valueB
                                Dim couleur As Color = Color.FromArgb(valueB, valueB, 255)
                                ColorE.Color = couleur
                                Trace_rectangle(X_el, Y_el, x_reg_pl, y_reg_pl, ColorE, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                                'valueCorB est utilisé pour la légende

                            Else
                                Trace_rectangle(X_el, Y_el, x_reg_pl, y_reg_pl, ColorE, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                            End If

                        ElseIf Math.Abs(Y_el) >= h / 2 - t Then
                            ' Flange zone cells; rows outside all three zones are skipped without
                            ' drawing, but they have already updated the extremes above.
                            Dim x_reg_pl As Double = (b - 2 * rayon_moy) / Parametres_calcul.numbfib_FaF
                            Dim y_reg_pl As Double = t / Parametres_calcul.numbfib_FaW

                            If sigma_el_eff / Max_sigma_el_abs > 0 Then
                                'la contrainte est positive
                                Dim deltaCoef As Double = 1 / num_div
                                Dim rang As Integer = 1
                                While ((sigma_el_eff / Max_sigma_el_abs > deltaCoef))
                                    rang += 1
                                    deltaCoef = rang * 1 / num_div
                                End While
                                deltaCoef = Math.Min(deltaCoef, 1)
                                Dim valueG As Integer = Math.Round(num_div * adjust * (1 - deltaCoef) / (num_div - 1))
                                If valueG < valueCorG Then valueCorG = valueG
                                Dim couleur As Color = Color.FromArgb(255, valueG, valueG)
                                ColorE.Color = couleur
                                Trace_rectangle(X_el, Y_el, x_reg_pl, y_reg_pl, ColorE, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                                'valueCorG est utilisé pour la légende

                            ElseIf sigma_el_eff / Max_sigma_el_abs < 0.0 Then
                                'la contrainte est négative
                                sigma_el_eff = -sigma_el_eff
                                Dim deltaCoef As Double = 1 / num_div
                                Dim rang As Integer = 1
                                While ((sigma_el_eff / Max_sigma_el_abs > deltaCoef))
                                    rang += 1
                                    deltaCoef = rang * 1 / num_div
                                End While
                                deltaCoef = Math.Min(deltaCoef, 1)
                                Dim valueB As Integer = Math.Round(num_div * adjust * (1 - deltaCoef) / (num_div - 1))
                                If valueB < valueCorB Then valueCorB = valueB
                                Dim couleur As Color = Color.FromArgb(valueB, valueB, 255)
                                ColorE.Color = couleur
                                Trace_rectangle(X_el, Y_el, x_reg_pl, y_reg_pl, ColorE, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                                'valueCorB est utilisé pour la légende

                            Else
                                Trace_rectangle(X_el, Y_el, x_reg_pl, y_reg_pl, ColorE, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP)
                            End If
                        End If
                        ' One brush per row, disposed after the zone test whether or not a cell
                        ' was drawn.
                        ColorE.Dispose()
                    End If
                Loop Until ligne Is Nothing
            End Using
        End If

        'trace de la legende
        Dim X_left As Integer = 20
        ' The legend uses the same pixel-to-section conversion as Def_pla, with two boxes centred
        ' 15 px above the bottom edge, 30 px apart.
        Dim Y_top As Integer = 15
        Dim marge_leg As Integer = marge
        Dim coefaffich As Double = (hauteur_PB - 60) / Profile_choisi.Section.Hauteur
        Dim longueurintegral As Integer = 20 / coefaffich
        Dim hauteurintegral As Integer = 10 / coefaffich
        Dim coordleftrectangle1, coordtoprectangle1 As Single

        coordleftrectangle1 = (-largeur_PB / 2 + X_left) / coefaffich
        coordtoprectangle1 = (-hauteur_PB / 2 + Y_top) / coefaffich

        ' Left box shows the darkest blue used and right box the darkest red used; each stays
        ' white when no stress of that sign was drawn.
        Dim colorlegende1 As Color = Color.FromArgb(valueCorB, valueCorB, 255)
        Dim legende1 As New SolidBrush(Color.Green)
        legende1.Color = colorlegende1
        Trace_rectangle(coordleftrectangle1, coordtoprectangle1, longueurintegral, hauteurintegral, legende1, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP) 'trace d'un rectangle de légende des contraintes négatives

        Dim coordleftrectangle2, coordtoprectangle2 As Single

        coordleftrectangle2 = (-largeur_PB / 2 + X_left + marge_leg) / coefaffich
        coordtoprectangle2 = (-hauteur_PB / 2 + Y_top) / coefaffich

        Dim colorlegende2 As Color = Color.FromArgb(255, valueCorG, valueCorG)
        Dim legende2 As New SolidBrush(Color.Green)
        legende2.Color = colorlegende2
        Trace_rectangle(coordleftrectangle2, coordtoprectangle2, longueurintegral, hauteurintegral, legende2, hauteur_PB, largeur_PB, Mygraphics, XLEFT, YTOP) 'trace d'un rectangle de légende des contraintes positives

        Dim Police As New Font("Arial", 8, FontStyle.Regular)
        ' Labels are printed only for nonzero extremes, divided by 1000, rounded to one decimal
        ' and negated. Example: a minimum of -123456 is shown as 123.5 under the blue box.
        If Res.sigma_el_min <> 0 Then
            Mygraphics.DrawString(-Math.Round(Res.sigma_el_min / 1000, 1), Police, Brushes.Black, (XLEFT + 0.4 * X_left), (YTOP + hauteur_PB - 2.35 * Y_top)) 'Taille du texte
        End If
        If Res.sigma_el_max <> 0 Then
            Mygraphics.DrawString(-Math.Round(Res.sigma_el_max / 1000, 1), Police, Brushes.Black, (XLEFT + 0.4 * X_left + marge_leg), (YTOP + hauteur_PB - 2.35 * Y_top)) 'Taille du texte
        End If
    End Sub

End Module
