''' <summary>
''' Shows the lines that a solver program wrote when it failed.
''' </summary>
Public Class Dialog1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Callers add lines here before ShowDialog; they are copied into the text box each time the
    ''' form becomes visible.
    ''' </summary>
    Public lignes_erreur As New List(Of String)

    Friend WithEvents TB_Lignes As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill}
    Friend WithEvents OK_Button As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}

    Public Sub New()
        Text = "HLS"
        ClientSize = New Size(520, 240)
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = OK_Button
        Controls.Add(TB_Lignes)
        Controls.Add(OK_Button)
    End Sub

    ''' <summary>
    ''' Copying on VisibleChanged rather than in New lets the list be filled after the form is
    ''' built.
    ''' </summary>
    Private Sub Dialog1_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then TB_Lignes.Lines = lignes_erreur.ToArray
    End Sub

End Class
