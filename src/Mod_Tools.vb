''' <summary>
''' Swaps the first decimal separator in a string for the one in MyConst.SEPARATEURDECIMAL, so with
''' "," the input "1.5" becomes "1,5". Only the first occurrence changes ("1.2.3" gives "1,2.3"),
''' and any other setting returns the string unchanged.
''' </summary>
Module Mod_Tools

    Public Function RealNumberFormat(Chaine As String) As String

        If MyConst.SEPARATEURDECIMAL = "," Then
            Dim pos_caractere As Integer
            pos_caractere = InStr(Chaine, ".")
            If pos_caractere > 0 Then
                Mid(Chaine, pos_caractere, 1) = ","
            End If
        ElseIf MyConst.SEPARATEURDECIMAL = "." Then
            Dim pos_caractere As Integer
            pos_caractere = InStr(Chaine, ",")
            If pos_caractere > 0 Then
                Mid(Chaine, pos_caractere, 1) = "."
            End If
        End If

        Return Chaine
    End Function

End Module
