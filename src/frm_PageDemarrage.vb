' Startup form that prepares a working folder for the current version under the user's Documents
' directory, shows a notice in English or French, and opens the main form once the user accepts.
' On load it sets the shared Version and Path_WorkRep values. On the first run of that version it
' also copies the installed helper programs, CSV tables, text files and images. It then selects
' English through the menu handler. Both language handlers set Langue and call
' Affichage_texte_accueil, which rewrites every caption from it; the button opens Form1 and the
' link opens a PDF from the install folder.
Imports System.IO

Public Class frm_PageDemarrage

    Private Sub frm_PageDemarrage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim path_programme As String
        Dim path_appdata As String

        ' Version is set first because every path below and the PDF link path are built from it.
        Version = "1.1"
        path_programme = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\" & "HLS\HLS " & Version
        path_appdata = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Path_WorkRep = path_appdata
        ' The test looks only at the version folder, so once that folder exists no file inside is
        ' checked or copied again. CreateDirectory also creates missing parent folders, so the
        ' first call builds HLS\HLS 1.1 too. File.Copy runs without overwrite; the targets cannot
        ' exist because the folder was absent. A missing source file raises an exception, which
        ' leaves Load and skips the later copies.
        If Not Directory.Exists(path_appdata & "\" & "HLS\HLS " & Version) Then
            Directory.CreateDirectory(path_appdata & "\" & "HLS\HLS " & Version & "\EHS_Critical_Local_Buckling")
            File.Copy(path_programme & "\EHS_Critical_Local_Buckling\EHS_ElasticBucklingHollowSectionMembers.exe", path_appdata & "\" & "HLS\HLS " & Version & "\EHS_Critical_Local_Buckling\EHS_ElasticBucklingHollowSectionMembers.exe")

            Directory.CreateDirectory(path_appdata & "\" & "HLS\HLS " & Version & "\EHS_Plastic_Load_Parameter")
            File.Copy(path_programme & "\EHS_Plastic_Load_Parameter\EHS_Plastic_Load_Parameter.exe", path_appdata & "\" & "HLS\HLS " & Version & "\EHS_Plastic_Load_Parameter\EHS_Plastic_Load_Parameter.exe")

            Directory.CreateDirectory(path_appdata & "\" & "HLS\HLS " & Version & "\RHS_Critical_Local_Buckling")
            File.Copy(path_programme & "\RHS_Critical_Local_Buckling\RHS_Critical_Local_Buckling.exe", path_appdata & "\" & "HLS\HLS " & Version & "\RHS_Critical_Local_Buckling\RHS_Critical_Local_Buckling.exe")

            Directory.CreateDirectory(path_appdata & "\" & "HLS\HLS " & Version & "\RHS_Plastic_Load_Parameter")
            File.Copy(path_programme & "\RHS_Plastic_Load_Parameter\RHS_Plastic_Load_Parameter.exe", path_appdata & "\" & "HLS\HLS " & Version & "\RHS_Plastic_Load_Parameter\RHS_Plastic_Load_Parameter.exe")

            ' Data tables, language text files and section images go straight into the version
            ' folder rather than into subfolders.
            File.Copy(path_programme & "\Bdd_CHS.csv", path_appdata & "\" & "HLS\HLS " & Version & "\Bdd_CHS.csv")
            File.Copy(path_programme & "\Bdd_EHS.csv", path_appdata & "\" & "HLS\HLS " & Version & "\Bdd_EHS.csv")
            File.Copy(path_programme & "\Bdd_RHS.csv", path_appdata & "\" & "HLS\HLS " & Version & "\Bdd_RHS.csv")
            File.Copy(path_programme & "\Bdd_SHS.csv", path_appdata & "\" & "HLS\HLS " & Version & "\Bdd_SHS.csv")

            File.Copy(path_programme & "\Hollo_ENGLISH.txt", path_appdata & "\" & "HLS\HLS " & Version & "\Hollo_ENGLISH.txt")
            File.Copy(path_programme & "\Hollo_FRENCH.txt", path_appdata & "\" & "HLS\HLS " & Version & "\Hollo_FRENCH.txt")

            File.Copy(path_programme & "\Circular.png", path_appdata & "\" & "HLS\HLS " & Version & "\Circular.png")
            File.Copy(path_programme & "\Rectangular.png", path_appdata & "\" & "HLS\HLS " & Version & "\Rectangular.png")
            File.Copy(path_programme & "\Square.png", path_appdata & "\" & "HLS\HLS " & Version & "\Square.png")
            File.Copy(path_programme & "\Elliptic.png", path_appdata & "\" & "HLS\HLS " & Version & "\Elliptic.png")
        End If
        ' From here on Path_WorkRep points at the version folder, replacing the Documents path set
        ' above, whether or not the copy block ran; with Version "1.1" that is Documents\HLS\HLS
        ' 1.1.
        Path_WorkRep = path_appdata & "\" & "HLS\HLS " & Version
        ' Calling the menu handler directly makes English the default and fills the notice, the
        ' checkmarks and the button caption in one step.
        EnglishTSM_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Rebuilds every caption from Langue. Only "ENGLISH" and "FRENCH" are handled, so any other
    ''' value leaves the notice empty after the clear below and keeps the other captions as they
    ''' were.
    ''' </summary>
    Private Sub Affichage_texte_accueil()
        Dim MyFont As Font
        MyFont = New Font("Arial", 10, FontStyle.Regular)
        RTB_dem.Text = String.Empty
        If Langue = "ENGLISH" Then
            LangTSMI.Text = "Language"
            FrenchTSM.Text = "French"
            EnglishTSM.Text = "English"
            RTB_dem.Text = "The program HLS has been developed in the framework of the RFCS project HOLLOSSTAB (grant agreement number: RCFS-2015-709892). The objective of HLS is the automatic application of the design methods derived throughout the research project HOLLOSSTAB. The user may use this software in order to compare the obtained results to the design methods provided in Eurocode 3 but the software should not be used for final design studies." + vbCrLf + vbCrLf _
            + "Because of the complexity of the calculations involved, the software is only for users who have an accurate idea of its possibilities, its limitations and adequacy to each specific application. The user will use it under his/her own responsibility and at his/her own risk." + vbCrLf + vbCrLf _
            + "This software is available free of charge. No rights are conferred on the user of the present software. The property and all intellectual rights of the latter continue belonging exclusively to ELNEVIK and OVT. The use of the software involves no guarantees for the profit of the user who is committed to keep ELNEVIK and OVT released and unharmed from any direct or indirect recourse and damage resulting from an incorrect or improper use or from a use for inadequate or inappropriate ends." + vbCrLf + vbCrLf _
            + "The objective of the program, its field of application, validation and limitations are presented in Deliverable D8.4 of the project HOLLOSSTAB that can be opened by " + vbCrLf + vbCrLf _
            + "BY PRESSING THE « ACCEPT » BUTTON, THE USER EXPRESSIVELY DECLARES THAT HE/SHE HAS ATTENTIVELY READ THE TEXT ABOVE AND THAT HE/SHE ACCEPTS ALL THE JURIDICAL EFFECTS AND OBLIGATIONS RESULTING FROM IT."
            ' The notice's fourth paragraph ends with "can be opened by", and this link finishes
            ' that sentence. Its Left and Top are set by hand so it sits at that spot, and they
            ' differ from the French values because the two texts differ in length.
            LL_toPDF.Text = "clicking here."
            LL_toPDF.AutoSize = True
            LL_toPDF.Left = 340
            LL_toPDF.Top = 268
            B_dem.Text = "ACCEPT"
        ElseIf Langue = "FRENCH" Then
            LangTSMI.Text = "Langage"
            FrenchTSM.Text = "Français"
            EnglishTSM.Text = "Anglais"
            RTB_dem.Text = "Le logiciel HLS a été développé dans le cadre du projet FRCA HOLLOSSTAB (grant agreement number: RCFS-2015-709892). L’objectif de HLS est l’application automatique des méthodes de vérifications mises au point dans le projet de recherche HOLLOSSTAB. L’utilisateur peut utiliser ce logiciel afin de comparer les résultats aux méthodes de vérification proposées dans l’Eurocode 3. En revanche, le logiciel ne doit pas être utilisé pour des études d’exécution." + vbCrLf + vbCrLf _
            + "En raison de la complexité des méthodes de calcul, le logiciel HLS exclusivement à des utilisateurs qui sont à même de se faire une idée précise de ses possibilités, de ses limites et de son adéquation à chaque application spécifique. L’utilisateur l’utilisera donc sous sa propre responsabilité et à ses risques et périls." + vbCrLf + vbCrLf _
            + "Ce logiciel est mis à disposition à titre gratuit. Aucun droit n’est conféré à l’utilisateur du présent logiciel dont la propriété et tous droits intellectuels continuent à appartenir au ELNEVIK et à l’OVT. L’utilisation de ce logiciel ne fait naître aucune obligation de garantie au bénéfice de l’utilisateur, qui s’engage à tenir le ELNEVIK et l’OVT quitte et indemne de tout recours et de tous les préjudices directs et/ou indirects découlant notamment d’une utilisation incorrecte ou inappropriée ou d’une utilisation à des fins inadéquates ou inappropriées." + vbCrLf + vbCrLf _
            + "L’objectif du logiciel, son domaine d’application, sa validation et ses limites sont présentés dans le rapport D8.4 du projet HOLLOSSTAB qui peut être ouvert en " + vbCrLf + vbCrLf _
            + "EN APPUYANT SUR LA TOUCHE « ACCEPTER » CI-DESSOUS, L’UTILISATEUR DECLARE EXPRESSEMENT AVOIR LU ATTENTIVEMENT LE TEXTE FIGURANT CI-DESSUS ET D’ACCEPTER TOUS LES EFFETS JURIDIQUES ET OBLIGATIONS QUE DECOULENT POUR LUI."
            LL_toPDF.Text = "cliquant ici."
            LL_toPDF.AutoSize = True
            LL_toPDF.Left = 300
            LL_toPDF.Top = 294
            B_dem.Text = "ACCEPTER"
        End If

    End Sub

    ''' <summary>
    ''' A new Form1 is created on each accept and shown before this form closes.
    ''' </summary>
    Private Sub B_dem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_dem.Click
        Dim FormMain As Form1 = New Form1()

        FormMain.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the PDF from the install folder, not from the copied working folder. Process.Start
    ''' passes the path to the shell, so the program registered for PDF files opens it. Any failure,
    ''' such as a missing file or no registered viewer, is caught and ignored, so the user sees no
    ''' message.
    ''' </summary>
    Private Sub LL_toPDF_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LL_toPDF.LinkClicked
        Dim path_source As String
        path_source = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\" & "HLS\HLS " & Version & "\" & "D8.4.pdf "
        Try
            Diagnostics.Process.Start(path_source)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This handler ticks its own item and unticks the French one itself, so only one language
    ''' shows as checked; it then redraws the texts in English.
    ''' </summary>
    Private Sub EnglishTSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishTSM.Click
        Langue = "ENGLISH"
        EnglishTSM.Checked = True
        FrenchTSM.Checked = False
        Affichage_texte_accueil()
    End Sub

    ''' <summary>
    ''' Mirror of the English handler: it sets Langue, swaps the ticks and redraws, so the change
    ''' shows at once.
    ''' </summary>
    Private Sub FrenchTSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrenchTSM.Click
        Langue = "FRENCH"
        FrenchTSM.Checked = True
        EnglishTSM.Checked = False
        Affichage_texte_accueil()
    End Sub


End Class
