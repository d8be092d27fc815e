Option Strict On
Module Mod_Declaration

    ''' <summary>
    ''' One shared instance of each is created with the module and seen by all code that uses these
    ''' fields.
    ''' </summary>
    Public Profile_choisi As New Cla_Profile
    Public Poutre As New Cla_Poutre
    Public Chargement As New Cla_Chargement
    Public Parametres_calcul As New Cla_ParamCalcul
    Public Res As New Cla_Resultats
    ''' <summary>
    ''' Nothing assigned to an Integer is 0.
    ''' </summary>
    Public Indicateur_open As Integer = Nothing

    Public Path_WorkRep As String
    Public Nom_fichier As String
    Public Langue As String
    Public Version As String
    Public UserName As String = String.Empty
    Public Company As String = String.Empty
    Public JobTitle As String = String.Empty
    Public Reference As String = String.Empty

    ''' <summary>
    ''' Synthese is 0, so an unset value means summary; NiveauNDC itself starts at Detaillee.
    ''' </summary>
    Public Enum Enum_NiveauDetailNDC
        Synthese = 0
        Detaillee
    End Enum

    ' Paramètre relatfsau calcul 
    Public NiveauNDC As Enum_NiveauDetailNDC = Enum_NiveauDetailNDC.Detaillee
    '-------------------------
    'Variable pour note de calcul
    Public MyNote As Cla_CalculationSheet


    ''' <summary>
    ''' Contient toutes les constantes du projet 
    ''' </summary>
    Public Class MyConst

        ''' <summary>
        ''' Separateur decimal de la machine '.' ou ','
        ''' </summary>
        Public Shared SEPARATEURDECIMAL As String = Mid(Format(1.1, "0.0"), 2, 1)
        Public Shared SEPARATEURS_NDC() As Char = {" "c}

    End Class


End Module
