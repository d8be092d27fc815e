''' <summary>
''' Splits a text line into words at any of a given set of separator characters. Each word is
''' appended through AddWord to a 1-based array, and element 0 is left unused. nbWords ends as the
''' number of words found. p1 marks where the current word starts and p2 counts its letters.
''' </summary>
Module Mod_AccesFiles
    Public Sub DecomposeLine(ByVal Line As String, ByRef Separateurs() As Char, ByRef Words() As String, ByRef nbWords As Integer)
        Dim i As Integer, j As Integer, k As Integer
        Dim p1 As Integer, p2 As Integer
        Dim Lettre As String
        Dim Trouve As Boolean

        p1 = 0
        p2 = 0
        nbWords = 0

        For i = 0 To Line.Length - 1
            Lettre = Line.Substring(i, 1)

            Trouve = (Lettre = Separateurs(0))
            j = -1
            While j < Separateurs.GetUpperBound(0) And Not Trouve
                j = j + 1
                Trouve = (Lettre = Separateurs(j))
            End While

            If Trouve Then
                ' Runs of separators add nothing: splitting "ab,,c" on "," gives the words "ab"
                ' and "c", so nbWords is 2.
                If p2 > 0 Then
                    AddWord(Line.Substring(p1, p2), Words, nbWords)
                    p2 = 0
                End If
                p1 = i + 1
            Else
                p2 = p2 + 1
            End If
        Next i

        ' Stores the word that ends the line, since no separator follows it to trigger the store
        ' above.
        If p2 > 0 Then AddWord(Line.Substring(p1, p2), Words, nbWords)
    End Sub

    '============================================================================

    Public Sub AddWord(ByVal NewWord As String, ByRef Words() As String, ByRef nbWords As Integer)
        If nbWords = 0 Then
            nbWords = 1
            ' A count of zero starts a fresh two-slot array and drops any earlier contents. Words
            ' are stored from index 1.
            ReDim Words(1)
            Words(1) = NewWord
        Else
            nbWords = nbWords + 1
            ReDim Preserve Words(nbWords)
            Words(nbWords) = NewWord
        End If
    End Sub

End Module
