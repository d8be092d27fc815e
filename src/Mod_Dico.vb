Option Strict On
Option Explicit On
Imports System.IO
Imports System.Text

Module Mod_Dico

    ''' <summary>
    ''' A missing or unreadable file gives an empty dictionary; a repeated key keeps its last value.
    ''' </summary>
    Public Function Dictionnaire(ByVal LANGAGE As String) As Dictionary(Of String, String)
        'Rôle: Charge le fichier langage dans la variable Dico

        If IsNothing(LANGAGE) = True Then LANGAGE = "ENGLISH"
        Dim Dico As New Dictionary(Of String, String)

        Dim tableau As New List(Of String())
        Try
            ' Reads Path_WorkRep\Hollo_<LANGAGE>.txt in the system ANSI code page.
            Using monStreamReader As New StreamReader(Mod_Declaration.Path_WorkRep & "\" & "Hollo_" & LANGAGE & ".txt", System.Text.Encoding.Default)

                While Not monStreamReader.EndOfStream
                    Dim ligne As String = monStreamReader.ReadLine
                    If ligne.Trim.Equals("") Then
                        ' Ligne vide ignorée
                    Else
                        Try
                            Dim tab() As String = ligne.Split(CChar("="))
                            ' Lines with no '=' or more than one are dropped, so a value cannot
                            ' contain '='.
                            If tab.Length = 2 Then
                                tableau.Add(tab)
                            End If
                        Catch ex As Exception
                        End Try
                    End If

                End While
            End Using
            For i As Integer = 0 To tableau.Count - 1
                Dico(tableau.Item(i)(0).Trim) = tableau.Item(i)(1).Trim
            Next
        Catch ex As Exception
        End Try

        Return Dico
    End Function

End Module
