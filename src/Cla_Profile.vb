''' <summary>
''' Holds a profile's integer and string settings, two double values and a Cla_Section; the
''' parameterized constructor stores a new Cla_Section built from the passed one rather than that
''' instance itself.
''' </summary>
Public Class Cla_Profile
    Public Property Nuance As Integer
    Public E As Integer
    Public fy As Double
    Public fu As Double
    Public Property Norme As Integer
    Public Property HS As String
    Public Section As New Cla_Section()

    Public Sub New()

    End Sub

    Public Sub New(nuance As Integer, norme As Integer, hs As String, section As Cla_Section)
        Me.Nuance = nuance
        Me.Norme = norme
        Me.HS = hs
        Me.Section = New Cla_Section(section)
    End Sub


End Class
