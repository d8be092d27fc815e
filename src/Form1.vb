<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Constants"
    ''' <summary>
    ''' Rounded to eleven decimals, so values computed with this constant can differ from Math.PI in
    ''' the last digits; keep one source of pi within a calculation so results stay consistent.
    ''' </summary>
    Private Const Pi As Double = 3.14159265359
#End Region

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Affichage_texte(Langue)
        EnglishTSMI.Checked = (Langue = "ENGLISH")
        FrenchTSMI.Checked = (Langue = "FRENCH")
        Profile_choisi.Norme = If(RB_EN10219.Checked, 10219, 10210)
        ' Checking the section type loads its catalogue and selects its first profile.
        RB_CHS.Checked = True
    End Sub

    ''' <summary>
    ''' The results no longer match the input: hidden until the next calculation.
    ''' </summary>
    Private Sub Onglet_res_mode_brouillard()
        For Each c As Control In ControlesResultats()
            c.Visible = False
        Next
        RTB_Noverif.Visible = False
        B_CalcSheet.Enabled = False
    End Sub

    ''' <summary>
    ''' A calculation has ended: the results are shown again, with the combinations and positions
    ''' to choose from.
    ''' </summary>
    Private Sub Onglet_res_mode_degage()
        CB_Combination.Items.Clear()
        CB_Position.Items.Clear()
        For i As Integer = 1 To 4
            CB_Combination.Items.Add(i.ToString)
        Next
        For i As Integer = 0 To 10
            CB_Position.Items.Add("x = " & (i * Poutre.Longueur / 10).ToString & " m")
        Next
        For Each c As Control In ControlesResultats()
            c.Visible = True
        Next
        B_CalcSheet.Enabled = True
    End Sub

    Private Function ControlesResultats() As Control()
        Return {RTB_ap, TB_ap, RTB_ae, TB_ae, GB_local, GB_global, L_Combination, CB_Combination, L_Position, CB_Position, CB_Deformee, PB_DefPla}
    End Function

End Class
