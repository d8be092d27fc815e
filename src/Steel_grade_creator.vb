''' <summary>
''' Form for typing the yield and ultimate strengths of the chosen profile. On load it labels its
''' controls from the language dictionary, draws the fy and fu captions with subscripts, and shows
''' the profile's current values. Validate parses both entries and stores them. Cancel closes the
''' form.
''' </summary>
Public Class Steel_grade_creator

    ''' <summary>
    ''' Captions for the current language, fetched once when the form object is built. Each key read
    ''' below must exist, or Item throws.
    ''' </summary>
    Dim DIC As Dictionary(Of String, String) = Dictionnaire(Langue)

    Private Sub Steel_grade_creator_Load(sender As Object, e As EventArgs) Handles Me.Load
        'créer langue poui bouttons 
        GB_Ductility.Text = DIC.Item("DUCTILITY")
        B_Validate.Text = DIC.Item("VALIDATE")
        B_Cancel.Text = DIC.Item("CANCEL")

        'création des richtextbox fy/fu

        Dim Fs1 As New Font("Arial", 10, FontStyle.Regular)
        Dim Fs2 As New Font("Arial", 7, FontStyle.Regular)

        'création bloc fy
        RTB_fy.Text = String.Empty
        RTB_fy.SelectionFont = Fs1
        RTB_fy.SelectionCharOffset = 0
        RTB_fy.SelectedText = "f"
        RTB_fy.SelectionFont = Fs2
        ' The negative offset lowers the smaller letter so the caption reads as f with subscript
        ' y. The offset goes back to 0 before the unit text.
        RTB_fy.SelectionCharOffset = -3
        RTB_fy.SelectedText = "y"
        RTB_fy.SelectionFont = Fs1
        RTB_fy.SelectionCharOffset = 0
        RTB_fy.SelectedText = " (MPa)"

        'création bloc fu
        RTB_fu.Text = String.Empty
        RTB_fu.SelectionFont = Fs1
        RTB_fu.SelectionCharOffset = 0
        RTB_fu.SelectedText = "f"
        RTB_fu.SelectionFont = Fs2
        RTB_fu.SelectionCharOffset = -3
        RTB_fu.SelectedText = "u"
        RTB_fu.SelectionFont = Fs1
        RTB_fu.SelectionCharOffset = 0
        RTB_fu.SelectedText = " (MPa)"

        ' The fields start with the profile's current strengths, ready to edit.
        TB_fy.Text = Profile_choisi.fy
        TB_fu.Text = Profile_choisi.fu
    End Sub

    Private Sub B_Cancel_Click(sender As Object, e As EventArgs) Handles B_Cancel.Click
        ' Closing here leaves Profile_choisi with its previous values.
        Close()
    End Sub

    Private Sub B_Validate_Click(sender As Object, e As EventArgs) Handles B_Validate.Click
        ' Both values are read, with either decimal separator, before anything is stored. An empty
        ' or non-numeric entry shows the error and leaves the form open and the profile unchanged.
        Dim fy, fu As Double
        Try
            fy = Convert.ToDouble(RealNumberFormat(TB_fy.Text))
            fu = Convert.ToDouble(RealNumberFormat(TB_fu.Text))
        Catch ex As Exception
            MessageBox.Show("Erreur : " + ex.Message)
            Exit Sub
        End Try
        ' Nuance is reset to 0 whenever strengths are entered by hand here.
        Profile_choisi.Nuance = 0
        Profile_choisi.fy = fy
        Profile_choisi.fu = fu
        Close()

    End Sub

    Private Sub TB_fy_Click(sender As Object, e As EventArgs) Handles TB_fy.Click
        ' Clicking the box selects all its text, so typing replaces the old value.
        TB_fy.SelectAll()
    End Sub

    Private Sub TB_fu_Click(sender As Object, e As EventArgs) Handles TB_fu.Click
        TB_fu.SelectAll()
    End Sub

End Class
