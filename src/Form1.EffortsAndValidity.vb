' Turns the loads in Chargement and the factors in Poutre into design forces, checks those factors
' against their allowed range, and wires up the form's input boxes, combo boxes, picture box,
' progress bar and menu items. Remplissage_efforts fills Res.efforts at eleven evenly spaced
' points along the beam for four load combinations. For each load case and bending direction it
' calls Moment_selon_x. The calculation-sheet button runs Remplissage_efforts before building the
' sheet. Changing the combination or position combo box refreshes the displayed results and
' repaints PB_DefPla, whose Paint handler picks one of three drawing routines from CB_Deformee.
' domaine_validite rebuilds the text of RTB_DomVal and returns whether every factor lies in range.
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Résolution du système et calcul des efforts 

    Public Sub Remplissage_efforts()

        'Eléments du tableau : Position                  | Combinaison                 | Direction    | Efforts
        Dim gyyDisLoad As Double = Chargement.GyyDisLoad
        Dim gyyPointLoad As Double = Chargement.GyyPointLoad
        Dim gyyMl As Double = Chargement.GyyMl
        Dim gyyMr As Double = Chargement.GyyMr

        Dim gzzDisLoad As Double = Chargement.GzzDisLoad
        Dim gzzPointLoad As Double = Chargement.GzzPointLoad
        Dim gzzMl As Double = Chargement.GzzMl
        Dim gzzMr As Double = Chargement.GzzMr

        Dim q1yyDisLoad As Double = Chargement.Q1yyDisLoad
        Dim q1yyPointLoad As Double = Chargement.Q1yyPointLoad
        Dim q1yyMl As Double = Chargement.Q1yyMl
        Dim q1yyMr As Double = Chargement.Q1yyMr

        Dim q1zzDisLoad As Double = Chargement.Q1zzDisLoad
        Dim q1zzPointLoad As Double = Chargement.Q1zzPointLoad
        Dim q1zzMl As Double = Chargement.Q1zzMl
        Dim q1zzMr As Double = Chargement.Q1zzMr

        Dim q2yyDisLoad As Double = Chargement.Q2yyDisLoad
        Dim q2yyPointLoad As Double = Chargement.Q2yyPointLoad
        Dim q2yyMl As Double = Chargement.Q2yyMl
        Dim q2yyMr As Double = Chargement.Q2yyMr

        Dim q2zzDisLoad As Double = Chargement.Q2zzDisLoad
        Dim q2zzPointLoad As Double = Chargement.Q2zzPointLoad
        Dim q2zzMl As Double = Chargement.Q2zzMl
        Dim q2zzMr As Double = Chargement.Q2zzMr


        ' Index i gives eleven stations, x = i/10 of the span, from 0 to 1. The second index is
        ' the combination: 0 and 1 use GammaGsup, 2 and 3 use GammaGinf. Combinations 0 and 2 take
        ' Q1 at full GammaQ with Q2 reduced by Psi02, and 1 and 3 swap those roles, with Psi01 on
        ' Q1.
        For i As Integer = 0 To 10
            'Efforts normaux 

            Res.efforts(i, 0, Position.AXIAL) = Poutre.GammaGsup * Chargement.GAxialEffort + Poutre.GammaQ * Chargement.Q1AxialEffort + (Poutre.GammaQ * Poutre.Psi02 * Chargement.Q2AxialEffort)
            ' The axial effort does not depend on i, so all eleven rows get the same four values.
            ' For example, GammaGsup 1.35, G 10, GammaQ 1.5, Psi01 1.2, Q1 4 and Q2 6 give 13.5 +
            ' 7.2 + 9 = 29.7 for this combination.
            Res.efforts(i, 1, Position.AXIAL) = Poutre.GammaGsup * Chargement.GAxialEffort + Poutre.GammaQ * Poutre.Psi01 * Chargement.Q1AxialEffort + (Poutre.GammaQ * Chargement.Q2AxialEffort)
            Res.efforts(i, 2, Position.AXIAL) = Poutre.GammaGinf * Chargement.GAxialEffort + Poutre.GammaQ * Chargement.Q1AxialEffort + (Poutre.GammaQ * Poutre.Psi02 * Chargement.Q2AxialEffort)
            Res.efforts(i, 3, Position.AXIAL) = Poutre.GammaGinf * Chargement.GAxialEffort + Poutre.GammaQ * Poutre.Psi01 * Chargement.Q1AxialEffort + (Poutre.GammaQ * Chargement.Q2AxialEffort)

            'Moment selon y 
            Res.efforts(i, 0, Position.MOMENT_Y) = (Poutre.GammaGsup * Moment_selon_x(CSng(i / 10), gyyDisLoad, gyyPointLoad, gyyMl, gyyMr)) + (Poutre.GammaQ * Moment_selon_x(CSng(i / 10), q1yyDisLoad, q1yyPointLoad, q1yyMl, q1yyMr)) + (Poutre.GammaQ * Poutre.Psi02 * Moment_selon_x(CSng(i / 10), q2yyDisLoad, q2yyPointLoad, q2yyMl, q2yyMr))
            ' The G, Q1 and Q2 yy load sets each go through Moment_selon_x on their own and are
            ' factored afterwards. This works because the moment is linear in p, F, Ml and Mr.
            Res.efforts(i, 1, Position.MOMENT_Y) = (Poutre.GammaGsup * Moment_selon_x(CSng(i / 10), gyyDisLoad, gyyPointLoad, gyyMl, gyyMr)) + (Poutre.GammaQ * Poutre.Psi01 * Moment_selon_x(CSng(i / 10), q1yyDisLoad, q1yyPointLoad, q1yyMl, q1yyMr)) + (Poutre.GammaQ * Moment_selon_x(CSng(i / 10), q2yyDisLoad, q2yyPointLoad, q2yyMl, q2yyMr))
            Res.efforts(i, 2, Position.MOMENT_Y) = (Poutre.GammaGinf * Moment_selon_x(CSng(i / 10), gyyDisLoad, gyyPointLoad, gyyMl, gyyMr)) + (Poutre.GammaQ * Moment_selon_x(CSng(i / 10), q1yyDisLoad, q1yyPointLoad, q1yyMl, q1yyMr)) + (Poutre.GammaQ * Poutre.Psi02 * Moment_selon_x(CSng(i / 10), q2yyDisLoad, q2yyPointLoad, q2yyMl, q2yyMr))
            Res.efforts(i, 3, Position.MOMENT_Y) = (Poutre.GammaGinf * Moment_selon_x(CSng(i / 10), gyyDisLoad, gyyPointLoad, gyyMl, gyyMr)) + (Poutre.GammaQ * Poutre.Psi01 * Moment_selon_x(CSng(i / 10), q1yyDisLoad, q1yyPointLoad, q1yyMl, q1yyMr)) + (Poutre.GammaQ * Moment_selon_x(CSng(i / 10), q2yyDisLoad, q2yyPointLoad, q2yyMl, q2yyMr))
            'Moment selon z
            Res.efforts(i, 0, Position.MOMENT_Z) = (Poutre.GammaGsup * Moment_selon_x(CSng(i / 10), gzzDisLoad, gzzPointLoad, gzzMl, gzzMr)) + (Poutre.GammaQ * Moment_selon_x(CSng(i / 10), q1zzDisLoad, q1zzPointLoad, q1zzMl, q1zzMr)) + (Poutre.GammaQ * Poutre.Psi02 * Moment_selon_x(CSng(i / 10), q2zzDisLoad, q2zzPointLoad, q2zzMl, q2zzMr))
            ' Same combination pattern as the MOMENT_Y rows, but fed with the zz load sets.
            Res.efforts(i, 1, Position.MOMENT_Z) = (Poutre.GammaGsup * Moment_selon_x(CSng(i / 10), gzzDisLoad, gzzPointLoad, gzzMl, gzzMr)) + (Poutre.GammaQ * Poutre.Psi01 * Moment_selon_x(CSng(i / 10), q1zzDisLoad, q1zzPointLoad, q1zzMl, q1zzMr)) + (Poutre.GammaQ * Moment_selon_x(CSng(i / 10), q2zzDisLoad, q2zzPointLoad, q2zzMl, q2zzMr))
            Res.efforts(i, 2, Position.MOMENT_Z) = (Poutre.GammaGinf * Moment_selon_x(CSng(i / 10), gzzDisLoad, gzzPointLoad, gzzMl, gzzMr)) + (Poutre.GammaQ * Moment_selon_x(CSng(i / 10), q1zzDisLoad, q1zzPointLoad, q1zzMl, q1zzMr)) + (Poutre.GammaQ * Poutre.Psi02 * Moment_selon_x(CSng(i / 10), q2zzDisLoad, q2zzPointLoad, q2zzMl, q2zzMr))
            Res.efforts(i, 3, Position.MOMENT_Z) = (Poutre.GammaGinf * Moment_selon_x(CSng(i / 10), gzzDisLoad, gzzPointLoad, gzzMl, gzzMr)) + (Poutre.GammaQ * Poutre.Psi01 * Moment_selon_x(CSng(i / 10), q1zzDisLoad, q1zzPointLoad, q1zzMl, q1zzMr)) + (Poutre.GammaQ * Moment_selon_x(CSng(i / 10), q2zzDisLoad, q2zzPointLoad, q2zzMl, q2zzMr))
        Next

    End Sub

    ''' <summary>
    ''' Returns the bending moment, as a boxed Double, at fraction x of Poutre.Longueur. The span
    ''' carries a uniform load p over its whole length, a point load F at midspan, and end moments
    ''' Ml and Mr. The result adds the left end moment, the left reaction times the distance, and
    ''' the load terms to the left of the section.
    ''' </summary>
    Public Function Moment_selon_x(ByVal x As Single, ByVal p As Double, ByVal F As Double, ByVal Ml As Double, ByVal Mr As Double) As Object
        Dim moment As Double
        Dim longueur As Double = Poutre.Longueur
        ' Left-end reaction, chosen so that the moment equals Ml at x = 0 and Mr at x = 1. A zero
        ' Longueur makes this Double division give infinity or NaN rather than raise an error;
        ' domaine_validite reports L > 0 as a requirement. Example: L 4, p 2, F 10 and Ml = Mr = 0
        ' give 0 + 5 + 4 = 9.
        Dim reaction As Double = (Mr - Ml) / longueur + F / 2 + p * longueur / 2
        ' Sections up to midspan carry no point-load term. At x = 0.5 the extra term in the other
        ' branch would be zero anyway, so both branches agree there. Continuing the example, x =
        ' 0.5 gives 9 × 2 − 2 × 2² / 2 = 14.
        If x <= 0.5 Then
            moment = Ml + reaction * x * longueur - p * Pow(x * longueur, 2) / 2
        Else
            ' Beyond midspan, F acts over the lever arm xL − L/2. In the example, x = 1 gives 36 −
            ' 16 − 20 = 0, which matches Mr.
            moment = Ml + reaction * x * longueur - p * Pow(x * longueur, 2) / 2 - F * (x * longueur - longueur / 2)
        End If
        Return moment
    End Function

    '--------------------------------------------------

#Region " Champs de saisie "


    ''' <summary>
    ''' Selecting the whole contents on click lets a new value be typed over the old one without
    ''' erasing it first. Every handler in this region does the same for its own input box.
    ''' </summary>
    Private Sub TB_L_Click(sender As Object, e As EventArgs) Handles TB_L.Click
        TB_L.SelectAll()
    End Sub

    Private Sub TB_GammaGsup_Click(sender As Object, e As EventArgs) Handles TB_GammaGsup.Click
        TB_GammaGsup.SelectAll()
    End Sub

    Private Sub TB_GammaGinf_Click(sender As Object, e As EventArgs) Handles TB_GammaGinf.Click
        TB_GammaGinf.SelectAll()
    End Sub

    Private Sub TB_GammaQ_Click(sender As Object, e As EventArgs) Handles TB_GammaQ.Click
        TB_GammaQ.SelectAll()
    End Sub

    Private Sub TB_Psi01_Click(sender As Object, e As EventArgs) Handles TB_Psi01.Click
        TB_Psi01.SelectAll()
    End Sub

    Private Sub TB_Psi02_Click(sender As Object, e As EventArgs) Handles TB_Psi02.Click
        TB_Psi02.SelectAll()
    End Sub

    Private Sub TB_GammaM0_Click(sender As Object, e As EventArgs) Handles TB_GammaM0.Click
        TB_GammaM0.SelectAll()
    End Sub

    Private Sub TB_GammaM1_Click(sender As Object, e As EventArgs) Handles TB_GammaM1.Click
        TB_GammaM1.SelectAll()
    End Sub

    Private Sub TB_GAxialEffort_Click(sender As Object, e As EventArgs) Handles TB_GAxialEffort.Click
        TB_GAxialEffort.SelectAll()
    End Sub

    Private Sub TB_GyyDisLoad_Click(sender As Object, e As EventArgs) Handles TB_GyyDisLoad.Click
        TB_GyyDisLoad.SelectAll()
    End Sub

    Private Sub TB_GyyPointLoad_Click(sender As Object, e As EventArgs) Handles TB_GyyPointLoad.Click
        TB_GyyPointLoad.SelectAll()
    End Sub

    Private Sub TB_GyyMl_Click(sender As Object, e As EventArgs) Handles TB_GyyMl.Click
        TB_GyyMl.SelectAll()
    End Sub

    Private Sub TB_GyyMr_Click(sender As Object, e As EventArgs) Handles TB_GyyMr.Click
        TB_GyyMr.SelectAll()
    End Sub

    Private Sub TB_GzzDisLoad_Click(sender As Object, e As EventArgs) Handles TB_GzzDisLoad.Click
        TB_GzzDisLoad.SelectAll()
    End Sub

    Private Sub TB_GzzPointLoad_Click(sender As Object, e As EventArgs) Handles TB_GzzPointLoad.Click
        TB_GzzPointLoad.SelectAll()
    End Sub

    Private Sub TB_GzzMl_Click(sender As Object, e As EventArgs) Handles TB_GzzMl.Click
        TB_GzzMl.SelectAll()
    End Sub

    Private Sub TB_GzzMr_Click(sender As Object, e As EventArgs) Handles TB_GzzMr.Click
        TB_GzzMr.SelectAll()
    End Sub

    Private Sub TB_Q1AxialEffort_Click(sender As Object, e As EventArgs) Handles TB_Q1AxialEffort.Click
        TB_Q1AxialEffort.SelectAll()
    End Sub

    Private Sub TB_Q1yyDisLoad_Click(sender As Object, e As EventArgs) Handles TB_Q1yyDisLoad.Click
        TB_Q1yyDisLoad.SelectAll()
    End Sub

    Private Sub TB_Q1yyPointLoad_Click(sender As Object, e As EventArgs) Handles TB_Q1yyPointLoad.Click
        TB_Q1yyPointLoad.SelectAll()
    End Sub

    Private Sub TB_Q1yyMl_Click(sender As Object, e As EventArgs) Handles TB_Q1yyMl.Click
        TB_Q1yyMl.SelectAll()
    End Sub

    Private Sub TB_Q1yyMr_Click(sender As Object, e As EventArgs) Handles TB_Q1yyMr.Click
        TB_Q1yyMr.SelectAll()
    End Sub

    Private Sub TB_Q1zzDisLoad_Click(sender As Object, e As EventArgs) Handles TB_Q1zzDisLoad.Click
        TB_Q1zzDisLoad.SelectAll()
    End Sub

    Private Sub TB_Q1zzPointLoad_Click(sender As Object, e As EventArgs) Handles TB_Q1zzPointLoad.Click
        TB_Q1zzPointLoad.SelectAll()
    End Sub

    Private Sub TB_Q1zzMl_Click(sender As Object, e As EventArgs) Handles TB_Q1zzMl.Click
        TB_Q1zzMl.SelectAll()
    End Sub

    Private Sub TB_Q1zzMr_Click(sender As Object, e As EventArgs) Handles TB_Q1zzMr.Click
        TB_Q1zzMr.SelectAll()
    End Sub

    Private Sub TB_Q2AxialEffort_Click(sender As Object, e As EventArgs) Handles TB_Q2AxialEffort.Click
        TB_Q2AxialEffort.SelectAll()
    End Sub

    Private Sub TB_Q2yyDisLoad_Click(sender As Object, e As EventArgs) Handles TB_Q2yyDisLoad.Click
        TB_Q2yyDisLoad.SelectAll()
    End Sub

    Private Sub TB_Q2yyPointLoad_Click(sender As Object, e As EventArgs) Handles TB_Q2yyPointLoad.Click
        TB_Q2yyPointLoad.SelectAll()
    End Sub

    Private Sub TB_Q2yyMl_Click(sender As Object, e As EventArgs) Handles TB_Q2yyMl.Click
        TB_Q2yyMl.SelectAll()
    End Sub

    Private Sub TB_Q2yyMr_Click(sender As Object, e As EventArgs) Handles TB_Q2yyMr.Click
        TB_Q2yyMr.SelectAll()
    End Sub

    Private Sub TB_Q2zzDisLoad_Click(sender As Object, e As EventArgs) Handles TB_Q2zzDisLoad.Click
        TB_Q2zzDisLoad.SelectAll()
    End Sub

    Private Sub TB_Q2zzPointLoad_Click(sender As Object, e As EventArgs) Handles TB_Q2zzPointLoad.Click
        TB_Q2zzPointLoad.SelectAll()
    End Sub

    Private Sub TB_Q2zzMl_Click(sender As Object, e As EventArgs) Handles TB_Q2zzMl.Click
        TB_Q2zzMl.SelectAll()
    End Sub

    Private Sub TB_Q2zzMr_Click(sender As Object, e As EventArgs) Handles TB_Q2zzMr.Click
        TB_Q2zzMr.SelectAll()
    End Sub

#End Region

#Region " Efforts resultants "

#Region " Efforts resultants "

    ''' <summary>
    ''' Res.efforts is recomputed in full on each click, so changes to Chargement or Poutre made
    ''' since the previous click reach the sheet.
    ''' </summary>
    Private Sub B_CalcSheet_Click(sender As Object, e As EventArgs) Handles B_CalcSheet.Click
        'Remplissage des efforts avant passage dans la calculation sheet
        Remplissage_efforts()
        'Calcul des efforts
        CreateAndShowCalculationSheet()
    End Sub

#End Region

#End Region

#Region " Déformée plane "
    ''' <summary>
    ''' Affichage_resultats runs first, then Invalidate queues a Paint of PB_DefPla, so the drawing
    ''' is redone for the newly selected combination. The position combo box below follows the same
    ''' two steps.
    ''' </summary>
    Private Sub CB_Combination_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Combination.SelectedIndexChanged
        Affichage_resultats()
        PB_DefPla.Invalidate()
    End Sub


    Private Sub CB_Position_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Position.SelectedIndexChanged
        Affichage_resultats()
        PB_DefPla.Invalidate()
    End Sub


    Private Sub PB_DefPla_Paint(sender As Object, e As PaintEventArgs) Handles PB_DefPla.Paint
        ' Indexes 0, 1 and 2 of CB_Deformee pick the drawing routine; any other index, including
        ' -1 when nothing is selected, leaves the picture box blank. Def_mod takes the box height
        ' and width before the position and combination indexes, while Def_ela and Def_pla take
        ' the indexes first.
        If CB_Deformee.SelectedIndex = 0 Then
            Def_mod(PB_DefPla.Height, PB_DefPla.Width, e.Graphics, CB_Position.SelectedIndex, CB_Combination.SelectedIndex, 0, 0)
        ElseIf CB_Deformee.SelectedIndex = 1 Then
            Def_ela(CB_Position.SelectedIndex, CB_Combination.SelectedIndex, PB_DefPla.Height, PB_DefPla.Width, e.Graphics, 0, 0)
        ElseIf CB_Deformee.SelectedIndex = 2 Then
            Def_pla(CB_Position.SelectedIndex, CB_Combination.SelectedIndex, PB_DefPla.Height, PB_DefPla.Width, e.Graphics, 0, 0)
        End If
    End Sub

    Private Sub CB_Deformee_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Deformee.SelectedIndexChanged
        ' Only the drawing mode changed, so a repaint is enough and Affichage_resultats is not
        ' called.
        PB_DefPla.Invalidate()
    End Sub

#End Region

#Region " Choix des paramètres"

    Private Sub CalculationParametersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CalculationParametersToolStripMenuItem.Click
        ' The dialog is shown modally with this form as owner. It is disposed explicitly because a
        ' form shown with ShowDialog is not disposed when it closes.
        Dim fm As New frm_Calculation_Parameters
        fm.ShowDialog(Me)
        fm.Dispose()
    End Sub

#End Region


#Region " Domaine de validité "

    ''' <summary>
    ''' Returns Object, holding the Boolean flag, since no return type is declared. Every range
    ''' check runs whatever the earlier results, so each out-of-range factor gets its own line in
    ''' RTB_DomVal under the DOMVAL heading.
    ''' </summary>
    Function domaine_validite()
        'domaine de validite"
        Dim validity As Boolean 'ce booléen verifie si on se trouve dans le domaine de validité ou non
        'declaration de la langue 
        Dim language As Dictionary(Of String, String) = Dictionnaire(Langue)
        ' Déclaration des polices 
        Dim fontarial As New Font("Arial", 10, FontStyle.Regular)
        ' Text in the Symbol font shows Latin letters as Greek ones, so the "g" and "y" written
        ' below appear as gamma and psi.
        Dim fontsymbol As New Font("Symbol", 12, FontStyle.Regular)
        ' This smaller font, together with a negative character offset, prints the subscript after
        ' each symbol.
        Dim fontData As New Font("Arial", 7, FontStyle.Regular)

        'initialisation des variables  
        validity = True


        'Remplissage du domaine de validité 
        RTB_DomVal.Text = String.Empty

        ' Each SelectedText assignment inserts at the caret, after the previous insertion, using
        ' the SelectionFont and SelectionCharOffset set just before it. The order of these
        ' assignments therefore sets both the text and its formatting.
        RTB_DomVal.SelectionFont = fontarial
        RTB_DomVal.SelectedText = language.Item("DOMVAL") & vbNewLine

        ' Zero or negative lengths are rejected; Moment_selon_x divides by this length.
        If Poutre.Longueur <= 0 Then
            validity = False
            RTB_DomVal.SelectionFont = fontarial
            RTB_DomVal.SelectedText = "L > 0" & vbNewLine
        End If


        ' The test is strict, so a value of exactly 1 or 2 passes. For example, GammaGsup 0.9 adds
        ' a line reading 1 < γG,Sup< 2, with G,Sup small and lowered.
        If Poutre.GammaGsup < 1 Or Poutre.GammaGsup > 2 Then
            validity = False
            RTB_DomVal.SelectionFont = fontarial
            RTB_DomVal.SelectedText = "1 < "
            RTB_DomVal.SelectionFont = fontsymbol
            RTB_DomVal.SelectedText = "g"
            RTB_DomVal.SelectionFont = fontData 'change the position of the letter 
            RTB_DomVal.SelectionCharOffset = -3
            RTB_DomVal.SelectedText = "G,Sup"
            RTB_DomVal.SelectionFont = fontarial
            ' Resetting the offset before the closing text keeps that text, and the next line, on
            ' the baseline.
            RTB_DomVal.SelectionCharOffset = 0
            RTB_DomVal.SelectedText = "< 2" & vbNewLine
        End If

        If Poutre.GammaGinf < 1 Or Poutre.GammaGinf > 2 Then
            validity = False
            RTB_DomVal.SelectionFont = fontarial
            RTB_DomVal.SelectedText = "1 < "
            RTB_DomVal.SelectionFont = fontsymbol
            RTB_DomVal.SelectedText = "g"
            RTB_DomVal.SelectionFont = fontData 'change the position of the letter 
            RTB_DomVal.SelectionCharOffset = -3
            RTB_DomVal.SelectedText = "G,Inf"
            RTB_DomVal.SelectionFont = fontarial
            RTB_DomVal.SelectionCharOffset = 0
            RTB_DomVal.SelectedText = "< 2" & vbNewLine
        End If

        If Poutre.GammaQ < 1 Or Poutre.GammaQ > 2 Then
            validity = False
            RTB_DomVal.SelectionFont = fontarial
            RTB_DomVal.SelectedText = "1 < "
            RTB_DomVal.SelectionFont = fontsymbol
            RTB_DomVal.SelectedText = "g"
            RTB_DomVal.SelectionFont = fontData 'change the position of the letter 
            RTB_DomVal.SelectionCharOffset = -3
            RTB_DomVal.SelectedText = "Q"
            RTB_DomVal.SelectionFont = fontarial
            RTB_DomVal.SelectionCharOffset = 0
            RTB_DomVal.SelectedText = "< 2" & vbNewLine
        End If

        ' The psi factors are held to the same 1 to 2 range as the gamma factors.
        If Poutre.Psi01 < 1 Or Poutre.Psi01 > 2 Then
            validity = False
            RTB_DomVal.SelectionFont = fontarial
            RTB_DomVal.SelectedText = "1 < "
            RTB_DomVal.SelectionFont = fontsymbol
            RTB_DomVal.SelectedText = "y"
            RTB_DomVal.SelectionFont = fontData 'change the position of the letter 
            RTB_DomVal.SelectionCharOffset = -3
            RTB_DomVal.SelectedText = "0,1"
            RTB_DomVal.SelectionFont = fontarial
            RTB_DomVal.SelectionCharOffset = 0
            RTB_DomVal.SelectedText = "< 2" & vbNewLine
        End If

        If Poutre.Psi02 < 1 Or Poutre.Psi02 > 2 Then
            validity = False
            RTB_DomVal.SelectionFont = fontarial
            RTB_DomVal.SelectedText = "1 < "
            RTB_DomVal.SelectionFont = fontsymbol
            RTB_DomVal.SelectedText = "y"
            RTB_DomVal.SelectionFont = fontData 'change the position of the letter 
            RTB_DomVal.SelectionCharOffset = -3
            RTB_DomVal.SelectedText = "0,2"
            RTB_DomVal.SelectionFont = fontarial
            RTB_DomVal.SelectionCharOffset = 0
            RTB_DomVal.SelectedText = "< 2" & vbNewLine
        End If

        If Poutre.GammaM0 < 1 Or Poutre.GammaM0 > 2 Then
            validity = False
            RTB_DomVal.SelectionFont = fontarial
            RTB_DomVal.SelectedText = "1 < "
            RTB_DomVal.SelectionFont = fontsymbol
            RTB_DomVal.SelectedText = "g"
            RTB_DomVal.SelectionFont = fontData 'change the position of the letter 
            RTB_DomVal.SelectionCharOffset = -3
            RTB_DomVal.SelectedText = "M0"
            RTB_DomVal.SelectionFont = fontarial
            RTB_DomVal.SelectionCharOffset = 0
            RTB_DomVal.SelectedText = "< 2" & vbNewLine
        End If

        If Poutre.GammaM1 < 1 Or Poutre.GammaM1 > 2 Then
            validity = False
            RTB_DomVal.SelectionFont = fontarial
            RTB_DomVal.SelectedText = "1 < "
            RTB_DomVal.SelectionFont = fontsymbol
            RTB_DomVal.SelectedText = "g"
            RTB_DomVal.SelectionFont = fontData 'change the position of the letter 
            RTB_DomVal.SelectionCharOffset = -3
            RTB_DomVal.SelectedText = "M1"
            RTB_DomVal.SelectionFont = fontarial
            RTB_DomVal.SelectionCharOffset = 0
            RTB_DomVal.SelectedText = "< 2" & vbNewLine
        End If

        Return validity
    End Function

#End Region

#Region " Progress bar "

    Public Sub OpenProgressbar()
        ' The value is reset to 0 before the bar is shown, so the last value of a previous run is
        ' not displayed. Call this first, then UpdateProgressBar, and CloseProgressbar when
        ' finished.
        PB_Calculs.Value = 0
        PB_Calculs.Visible = True
    End Sub

    Public Sub UpdateProgressBar(ByVal Value As Integer)
        ' Value must lie between the bar's Minimum and Maximum; otherwise the ProgressBar raises
        ' ArgumentOutOfRangeException.
        PB_Calculs.Value = Value
    End Sub

    Public Sub CloseProgressbar()
        ' Only hides the bar; the next OpenProgressbar resets the value.
        PB_Calculs.Visible = False
    End Sub

#End Region

#Region " Delivrables "

    Private Sub DelivTSMI_Click(sender As Object, e As EventArgs) Handles DelivTSMI.Click
        ' ProgramFilesX86 resolves to the 32-bit program folder. The document path is a fixed
        ' subfolder under it that includes the Version value.
        Dim CheminComplet As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) _
                               & "\HLS\HLS " & Version & "\D8.4.pdf "
        Try
            ' Any exception from Process.Start, for example when the file cannot be found, is
            ' caught and ignored, so the click then has no visible effect.
            Process.Start(CheminComplet)
        Catch ex As Exception
        End Try
    End Sub

#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The designer's components container is disposed only on explicit disposal. Finally
            ' makes sure the base Form cleanup runs even if that call throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
