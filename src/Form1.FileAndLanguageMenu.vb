' Menu handlers on the main form that start a new calculation, close the window and switch the
' interface language between English and French. The New and Close handlers both ask the user
' first and, on Yes, reuse SaveTSMI_Click before resetting or closing. All prompts read their text
' from Mod_Dico.Dictionnaire(Langue), so they follow the language most recently chosen by the two
' language handlers.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Nouveau
    Private Sub NewTSMI_Click(sender As Object, e As EventArgs) Handles NewTSMI.Click
        Dim Dico = Mod_Dico.Dictionnaire(Langue)
        Dim retour As DialogResult
        ' The answer only decides whether to save first; the form is reset whether the user picks
        ' Yes or No.
        retour = MessageBox.Show(Dico("DYTS"), Dico("WARNING"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If retour = Windows.Forms.DialogResult.Yes Then
            SaveTSMI_Click(sender, e)
        End If
        ' Cleared after the optional save, so that save still runs while the current file name is
        ' set.
        Nom_fichier = Nothing

        RB_S235.Checked = True
        RB_EN10210.Checked = True
        RB_CHS.Checked = True
        TB_L.Text = 0
        ' Index 1 is the second entry, so the profile list must hold at least two items.
        LB_Profile.SelectedIndex = 1
        ' Default partial factors are assigned as numbers and converted implicitly to text, e.g.
        ' 1.35 for TB_GammaGsup.
        TB_GammaGsup.Text = 1.35
        TB_GammaGinf.Text = 1
        TB_GammaQ.Text = 1.5
        TB_Psi01.Text = 1
        TB_Psi02.Text = 1
        TB_GammaM0.Text = 1
        TB_GammaM1.Text = 1
        TB_GAxialEffort.Text = 0
        CB_GyyDisLoad.Checked = False
        CB_GyyPointLoad.Checked = False
        CB_GyyEndMoments.Checked = False
        CB_GzzDisLoad.Checked = False
        CB_GzzPointLoad.Checked = False
        CB_GzzEndMoments.Checked = False
        TB_Q1AxialEffort.Text = 0
        CB_Q1yyDisLoad.Checked = False
        CB_Q1yyPointLoad.Checked = False
        CB_Q1yyEndMoments.Checked = False
        CB_Q1zzDisLoad.Checked = False
        CB_Q1zzPointLoad.Checked = False
        CB_Q1zzEndMoments.Checked = False
        TB_Q2AxialEffort.Text = 0
        CB_Q2yyDisLoad.Checked = False
        CB_Q2yyPointLoad.Checked = False
        CB_Q2yyEndMoments.Checked = False
        CB_Q2zzDisLoad.Checked = False
        CB_Q2zzPointLoad.Checked = False
        CB_Q2zzEndMoments.Checked = False
    End Sub

    Private Sub CloseTSMI_Click(sender As Object, e As EventArgs) Handles CloseTSMI.Click
        Dim choix As DialogResult
        Dim Dico = Mod_Dico.Dictionnaire(Langue)
        choix = MessageBox.Show(Dico("QUITMESSAGE"), "Confirmation", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' No closes without saving, Yes saves then closes, and Cancel or any other answer leaves
        ' the form open.
        If choix = Windows.Forms.DialogResult.No Then
            Me.Close()
        ElseIf choix = Windows.Forms.DialogResult.Yes Then
            SaveTSMI_Click(sender, e)
            Me.Close()
        Else
            Exit Sub
        End If
    End Sub

    'les deux sous-procedures suivantes gèrent le passage d'une langue à l'autre
    Private Sub EnglishTSMI_Click(sender As Object, e As EventArgs) Handles EnglishTSMI.Click
        ' Langue is set before the redraw so that Affichage_texte and Charg_LB_Profile receive the
        ' new language.
        Langue = "ENGLISH"
        EnglishTSMI.Checked = True
        FrenchTSMI.Checked = False
        Affichage_texte(Langue)
        Charg_LB_Profile(Langue)
    End Sub

    ''' <summary>
    ''' Mirrors the English handler, checking only the French item so exactly one language shows as
    ''' active.
    ''' </summary>
    Private Sub FrenchTSMI_Click(sender As Object, e As EventArgs) Handles FrenchTSMI.Click
        Langue = "FRENCH"
        FrenchTSMI.Checked = True
        EnglishTSMI.Checked = False
        Affichage_texte(Langue)
        Charg_LB_Profile(Langue)
    End Sub

End Class
