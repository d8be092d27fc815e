' Localises every caption of the main form and keeps the chosen profile's steel grade, product
' standard and section shape in step with the radio buttons. Affichage_texte reads each label from
' the dictionary returned for the chosen language. It rebuilds the formula boxes run by run,
' switching font and character offset to draw indices and Greek letters. The CheckedChanged
' handlers write into the shared Profile_choisi object, reload the profile list with the current
' Langue, and then call Onglet_res_mode_brouillard. The standard and shape handlers disable and
' clear each other's incompatible buttons, so clearing one button runs the other handler in full
' before the outer handler continues.
Option Explicit On

Imports System.Drawing.Printing
Imports System.Math
Imports System.Drawing.Imaging


Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	'################################################################################################################################################
	'################################################################################################################################################
	'                                                        INITIALISATION FORM1
	'################################################################################################################################################
	'################################################################################################################################################

    'SUB D'AFFICHAGE DES TEXTES
    Sub Affichage_texte(ByVal Langue_choisie As String)
		' Every caption below goes through the Dictionary indexer, which throws
		' KeyNotFoundException for a missing key. Each key used here must therefore exist in the
		' table returned for Langue_choisie; a single missing entry stops the sub part way,
		' leaving earlier controls updated and later ones not.
		Dim dic As Dictionary(Of String, String) = Mod_Dico.Dictionnaire(Langue_choisie)

		' Three formats are reused for all the rich-text boxes. Arial 10 is used for ordinary
		' symbols. Symbol 12 displays Latin letters as Greek (g as gamma, y as psi, l as lambda, c
		' as chi). Arial 7 is used for the raised or lowered indices.
		Dim f4 As Font = New Font("Arial", 10, FontStyle.Regular)
		Dim f4s As Font = New Font("Symbol", 12, FontStyle.Regular)
		Dim f4p As Font = New Font("Arial", 7, FontStyle.Regular)


		'BARRE 1
		FileTSMI.Text = dic("FILE")
		' Menu captions come straight from the dictionary, including the FRENCH and ENGLISH
		' entries, so the language menu itself is relabelled in the active language.
		NewTSMI.Text = dic("NEW")
		OpenTSMI.Text = dic("OPEN")
		SaveTSMI.Text = dic("SAVE")
		SaveAsTSMI.Text = dic("SAVEAS")
		CloseTSMI.Text = dic("CLOSE")
		SettingsTSMI.Text = dic("SETTINGS")
		LanguageTSMI.Text = dic("LANGUAGE")
		FrenchTSMI.Text = dic("FRENCH")
		EnglishTSMI.Text = dic("ENGLISH")
		HelpTSMI.Text = dic("HELP")
		DelivTSMI.Text = dic("DELIV84")


		'ONGLET 1
		Tab_GenPar.Text = dic("GENERALPAR")
		GB_SteelGrade.Text = dic("STEELGRADE")
		GB_EurStand.Text = dic("EURSTAND")
		GB_Sections.Text = dic("SECTIONS")
		RB_CHS.Text = dic("CHS")
		RB_EHS.Text = dic("EHS")
		RB_SHS.Text = dic("SHS")
		RB_RHS.Text = dic("RHS")
		L_ExistingProf.Text = dic("EXISTINGPROF")
		GB_Length.Text = dic("LENGTH")

		' Each property label is assembled in its own RichTextBox. Clearing Text leaves the caret
		' at position 0. Each SelectionFont and SelectionCharOffset then sets the format for the
		' next SelectedText, which is inserted at the caret and moves it past the new text. Here
		' this gives "A =" in Arial 10, and in the unit box "cm" followed by a 7-point "2" raised
		' 3 pixels.
		RTB_A.Text = String.Empty
		RTB_A.SelectionFont = f4
		RTB_A.SelectionCharOffset = 0
		RTB_A.SelectedText = "A ="
		RTB_A_u.Text = String.Empty
		RTB_A_u.SelectionFont = f4
		RTB_A_u.SelectionCharOffset = 0
		RTB_A_u.SelectedText = "cm"
		RTB_A_u.SelectionFont = f4p
		RTB_A_u.SelectionCharOffset = 3
		RTB_A_u.SelectedText = "2"

		' A negative offset lowers the index: "W" sits on the baseline and "el,y" is 3 pixels down
		' in 7-point Arial. The font and offset are restored before " =" so the equals sign is not
		' drawn as part of the subscript.
		RTB_Wely.Text = String.Empty
		RTB_Wely.SelectionFont = f4
		RTB_Wely.SelectionCharOffset = 0
		RTB_Wely.SelectedText = "W"
		RTB_Wely.SelectionFont = f4p
		RTB_Wely.SelectionCharOffset = -3
		RTB_Wely.SelectedText = "el,y"
		RTB_Wely.SelectionFont = f4
		RTB_Wely.SelectionCharOffset = 0
		RTB_Wely.SelectedText = " ="
		RTB_Wely_u.Text = String.Empty
		RTB_Wely_u.SelectionFont = f4
		RTB_Wely_u.SelectionCharOffset = 0
		RTB_Wely_u.SelectedText = "cm"
		RTB_Wely_u.SelectionFont = f4p
		RTB_Wely_u.SelectionCharOffset = 3
		RTB_Wely_u.SelectedText = "3"

		RTB_Wply.Text = String.Empty
		RTB_Wply.SelectionFont = f4
		RTB_Wply.SelectionCharOffset = 0
		RTB_Wply.SelectedText = "W"
		RTB_Wply.SelectionFont = f4p
		RTB_Wply.SelectionCharOffset = -3
		RTB_Wply.SelectedText = "pl,y"
		RTB_Wply.SelectionFont = f4
		RTB_Wply.SelectionCharOffset = 0
		RTB_Wply.SelectedText = " ="
		RTB_Wply_u.Text = String.Empty
		RTB_Wply_u.SelectionFont = f4
		RTB_Wply_u.SelectionCharOffset = 0
		RTB_Wply_u.SelectedText = "cm"
		RTB_Wply_u.SelectionFont = f4p
		RTB_Wply_u.SelectionCharOffset = 3
		RTB_Wply_u.SelectedText = "3"

		' Second moments of area use the same pattern with a one-letter subscript and a 4 as the
		' unit's exponent. The z-axis boxes further down repeat the y-axis ones with only the
		' subscript letter changed.
		RTB_Iy.Text = String.Empty
		RTB_Iy.SelectionFont = f4
		RTB_Iy.SelectionCharOffset = 0
		RTB_Iy.SelectedText = "I"
		RTB_Iy.SelectionFont = f4p
		RTB_Iy.SelectionCharOffset = -3
		RTB_Iy.SelectedText = "y"
		RTB_Iy.SelectionFont = f4
		RTB_Iy.SelectionCharOffset = 0
		RTB_Iy.SelectedText = " ="
		RTB_Iy_u.Text = String.Empty
		RTB_Iy_u.SelectionFont = f4
		RTB_Iy_u.SelectionCharOffset = 0
		RTB_Iy_u.SelectedText = "cm"
		RTB_Iy_u.SelectionFont = f4p
		RTB_Iy_u.SelectionCharOffset = 3
		RTB_Iy_u.SelectedText = "4"

		RTB_Welz.Text = String.Empty
		RTB_Welz.SelectionFont = f4
		RTB_Welz.SelectionCharOffset = 0
		RTB_Welz.SelectedText = "W"
		RTB_Welz.SelectionFont = f4p
		RTB_Welz.SelectionCharOffset = -3
		RTB_Welz.SelectedText = "el,z"
		RTB_Welz.SelectionFont = f4
		RTB_Welz.SelectionCharOffset = 0
		RTB_Welz.SelectedText = " ="
		RTB_Welz_u.Text = String.Empty
		RTB_Welz_u.SelectionFont = f4
		RTB_Welz_u.SelectionCharOffset = 0
		RTB_Welz_u.SelectedText = "cm"
		RTB_Welz_u.SelectionFont = f4p
		RTB_Welz_u.SelectionCharOffset = 3
		RTB_Welz_u.SelectedText = "3"

		RTB_Wplz.Text = String.Empty
		RTB_Wplz.SelectionFont = f4
		RTB_Wplz.SelectionCharOffset = 0
		RTB_Wplz.SelectedText = "W"
		RTB_Wplz.SelectionFont = f4p
		RTB_Wplz.SelectionCharOffset = -3
		RTB_Wplz.SelectedText = "pl,z"
		RTB_Wplz.SelectionFont = f4
		RTB_Wplz.SelectionCharOffset = 0
		RTB_Wplz.SelectedText = " ="
		RTB_Wplz_u.Text = String.Empty
		RTB_Wplz_u.SelectionFont = f4
		RTB_Wplz_u.SelectionCharOffset = 0
		RTB_Wplz_u.SelectedText = "cm"
		RTB_Wplz_u.SelectionFont = f4p
		RTB_Wplz_u.SelectionCharOffset = 3
		RTB_Wplz_u.SelectedText = "3"

		RTB_Iz.Text = String.Empty
		RTB_Iz.SelectionFont = f4
		RTB_Iz.SelectionCharOffset = 0
		RTB_Iz.SelectedText = "I"
		RTB_Iz.SelectionFont = f4p
		RTB_Iz.SelectionCharOffset = -3
		RTB_Iz.SelectedText = "z"
		RTB_Iz.SelectionFont = f4
		RTB_Iz.SelectionCharOffset = 0
		RTB_Iz.SelectedText = " ="
		RTB_Iz_u.Text = String.Empty
		RTB_Iz_u.SelectionFont = f4
		RTB_Iz_u.SelectionCharOffset = 0
		RTB_Iz_u.SelectedText = "cm"
		RTB_Iz_u.SelectionFont = f4p
		RTB_Iz_u.SelectionCharOffset = 3
		RTB_Iz_u.SelectedText = "4"

		'ONGLET 2
		Tab_DesPar.Text = dic("DESIGNPAR")
		GB_LoadsFac.Text = dic("LOADSFAC")
		GB_ResFac.Text = dic("RESFACTORS")
		GB_CombFac.Text = dic("COMBFACTORS")
		' The combination box holds a dictionary heading and then four combinations, one per line.
		' Each term is made of Symbol runs for gamma and psi, 7-point indices at -3 pixels, and
		' Arial 10 text at offset 0. The first line reads gamma G,Sup G + gamma Q Q1 + gamma Q psi
		' 0,2 Q2.
		RTB_Combinations.Text = String.Empty
		' The heading is written before any font is chosen, so it takes whatever selection font
		' the box has after being cleared; its trailing line break starts the first combination.
		RTB_Combinations.SelectedText = dic("TRUCHORRIBLE") + vbNewLine
		RTB_Combinations.SelectionFont = f4s
		RTB_Combinations.SelectedText = " g"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "G,Sup"
		RTB_Combinations.SelectionFont = f4
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " G +"
		RTB_Combinations.SelectionFont = f4s
		RTB_Combinations.SelectedText = " g"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "Q"
		RTB_Combinations.SelectionFont = f4
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " Q"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "1"
		RTB_Combinations.SelectionFont = f4
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " +"
		RTB_Combinations.SelectionFont = f4s
		RTB_Combinations.SelectedText = " g"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "Q"
		RTB_Combinations.SelectionFont = f4s
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " y"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "0,2"
		RTB_Combinations.SelectionFont = f4
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " Q"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		' The line break is inserted while the subscript format is still active. The offset is set
		' back to 0 straight after, so the next line starts on the baseline.
		RTB_Combinations.SelectedText = "2" + vbNewLine
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectionFont = f4s
		' The second line swaps the roles of the variable loads: Q2 leads with gamma Q, and Q1
		' takes gamma Q psi 0,1.
		RTB_Combinations.SelectedText = " g"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "G,Sup"
		RTB_Combinations.SelectionFont = f4
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " G +"
		RTB_Combinations.SelectionFont = f4s
		RTB_Combinations.SelectedText = " g"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "Q"
		RTB_Combinations.SelectionFont = f4
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " Q"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "2"
		RTB_Combinations.SelectionFont = f4
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " +"
		RTB_Combinations.SelectionFont = f4s
		RTB_Combinations.SelectedText = " g"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "Q"
		RTB_Combinations.SelectionFont = f4s
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " y"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "0,1"
		RTB_Combinations.SelectionFont = f4
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " Q"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "1" + vbNewLine
		RTB_Combinations.SelectionCharOffset = 0
		' Lines three and four repeat lines one and two with G,Inf in place of G,Sup. The four
		' lines thus pair each permanent factor with both orders of the two variable loads.
		RTB_Combinations.SelectionFont = f4s
		RTB_Combinations.SelectedText = " g"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "G,Inf"
		RTB_Combinations.SelectionFont = f4
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " G +"
		RTB_Combinations.SelectionFont = f4s
		RTB_Combinations.SelectedText = " g"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "Q"
		RTB_Combinations.SelectionFont = f4
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " Q"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "1"
		RTB_Combinations.SelectionFont = f4
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " +"
		RTB_Combinations.SelectionFont = f4s
		RTB_Combinations.SelectedText = " g"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "Q"
		RTB_Combinations.SelectionFont = f4s
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " y"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "0,2"
		RTB_Combinations.SelectionFont = f4
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " Q"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "2" + vbNewLine
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectionFont = f4s
		RTB_Combinations.SelectedText = " g"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "G,Inf"
		RTB_Combinations.SelectionFont = f4
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " G +"
		RTB_Combinations.SelectionFont = f4s
		RTB_Combinations.SelectedText = " g"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "Q"
		RTB_Combinations.SelectionFont = f4
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " Q"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "2"
		RTB_Combinations.SelectionFont = f4
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " +"
		RTB_Combinations.SelectionFont = f4s
		RTB_Combinations.SelectedText = " g"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "Q"
		RTB_Combinations.SelectionFont = f4s
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " y"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "0,1"
		RTB_Combinations.SelectionFont = f4
		RTB_Combinations.SelectionCharOffset = 0
		RTB_Combinations.SelectedText = " Q"
		RTB_Combinations.SelectionFont = f4p
		RTB_Combinations.SelectionCharOffset = -3
		RTB_Combinations.SelectedText = "1"

		' Each factor box alternates a dictionary label with a Symbol gamma and a lowered 7-point
		' index. After each index, the font is reset to the control's own Font and the offset to
		' 0. Without that reset, the next label would continue in the small lowered format.
		RTB_LoadsFac.Text = String.Empty
		RTB_LoadsFac.SelectedText = dic("PARFACPERLOADS")
		RTB_LoadsFac.SelectionFont = f4s
		RTB_LoadsFac.SelectedText = " g"
		RTB_LoadsFac.SelectionFont = f4p
		RTB_LoadsFac.SelectionCharOffset = -3
		RTB_LoadsFac.SelectedText = "G,Sup" + vbNewLine
		RTB_LoadsFac.SelectionFont = RTB_LoadsFac.Font
		RTB_LoadsFac.SelectionCharOffset = 0
		RTB_LoadsFac.SelectedText = dic("PARFACPERLOADS")
		RTB_LoadsFac.SelectionFont = f4s
		RTB_LoadsFac.SelectedText = " g"
		RTB_LoadsFac.SelectionFont = f4p
		RTB_LoadsFac.SelectionCharOffset = -3
		RTB_LoadsFac.SelectedText = "G,Inf" + vbNewLine
		RTB_LoadsFac.SelectionFont = RTB_LoadsFac.Font
		RTB_LoadsFac.SelectionCharOffset = 0
		RTB_LoadsFac.SelectedText = dic("PARFACVARLOADS")
		RTB_LoadsFac.SelectionFont = f4s
		RTB_LoadsFac.SelectedText = " g"
		RTB_LoadsFac.SelectionFont = f4p
		RTB_LoadsFac.SelectionCharOffset = -3
		RTB_LoadsFac.SelectedText = "Q"

		' Same alternation for the two combination factors, psi with index 0,1 for Q1 and 0,2 for
		' Q2.
		RTB_CombFac.Text = String.Empty
		RTB_CombFac.SelectedText = dic("PARFACCOMBQ1")
		RTB_CombFac.SelectionFont = f4s
		RTB_CombFac.SelectedText = " y"
		RTB_CombFac.SelectionFont = f4p
		RTB_CombFac.SelectionCharOffset = -3
		RTB_CombFac.SelectedText = "0,1" + vbNewLine
		RTB_CombFac.SelectionFont = RTB_CombFac.Font
		RTB_CombFac.SelectionCharOffset = 0
		RTB_CombFac.SelectedText = dic("PARFACCOMBQ2")
		RTB_CombFac.SelectionFont = f4s
		RTB_CombFac.SelectedText = " y"
		RTB_CombFac.SelectionFont = f4p
		RTB_CombFac.SelectionCharOffset = -3
		RTB_CombFac.SelectedText = "0,2"

		' Same alternation for the two resistance factors, gamma with index M0 and then M1.
		RTB_ResFac.Text = String.Empty
		RTB_ResFac.SelectedText = dic("PARFACSECRES")
		RTB_ResFac.SelectionFont = f4s
		RTB_ResFac.SelectedText = " g"
		RTB_ResFac.SelectionFont = f4p
		RTB_ResFac.SelectionCharOffset = -3
		RTB_ResFac.SelectedText = "M0" + vbNewLine
		RTB_ResFac.SelectionFont = RTB_ResFac.Font
		RTB_ResFac.SelectionCharOffset = 0
		RTB_ResFac.SelectedText = dic("PARFACMEMRES")
		RTB_ResFac.SelectionFont = f4s
		RTB_ResFac.SelectedText = " g"
		RTB_ResFac.SelectionFont = f4p
		RTB_ResFac.SelectionCharOffset = -3
		RTB_ResFac.SelectedText = "M1"

		'ONGLET 3
		Tab_Loads.Text = dic("LOADS")
		' The G, Q1 and Q2 groups reuse the same dictionary keys, so their axial, yy and zz
		' captions always read identically in a given language.
		GB_GAxialEffort.Text = dic("AXIALEFFORT")
		GB_Gyy.Text = dic("AXISYY")
		CB_GyyDisLoad.Text = dic("DISTRIBUTEDLOAD")
		CB_GyyPointLoad.Text = dic("POINTLOAD")
		CB_GyyEndMoments.Text = dic("ENDMOMENTS")
		GB_Gzz.Text = dic("AXISZZ")
		CB_GzzDisLoad.Text = dic("DISTRIBUTEDLOAD")
		CB_GzzPointLoad.Text = dic("POINTLOAD")
		CB_GzzEndMoments.Text = dic("ENDMOMENTS")
		GB_Q1AxialEffort.Text = dic("AXIALEFFORT")
		GB_Q1yy.Text = dic("AXISYY")
		CB_Q1yyDisLoad.Text = dic("DISTRIBUTEDLOAD")
		CB_Q1yyPointLoad.Text = dic("POINTLOAD")
		CB_Q1yyEndMoments.Text = dic("ENDMOMENTS")
		GB_Q1zz.Text = dic("AXISZZ")
		CB_Q1zzDisLoad.Text = dic("DISTRIBUTEDLOAD")
		CB_Q1zzPointLoad.Text = dic("POINTLOAD")
		CB_Q1zzEndMoments.Text = dic("ENDMOMENTS")
		GB_Q2AxialEffort.Text = dic("AXIALEFFORT")
		GB_Q2yy.Text = dic("AXISYY")
		CB_Q2yyDisLoad.Text = dic("DISTRIBUTEDLOAD")
		CB_Q2yyPointLoad.Text = dic("POINTLOAD")
		CB_Q2yyEndMoments.Text = dic("ENDMOMENTS")
		GB_Q2zz.Text = dic("AXISZZ")
		CB_Q2zzDisLoad.Text = dic("DISTRIBUTEDLOAD")
		CB_Q2zzPointLoad.Text = dic("POINTLOAD")
		CB_Q2zzEndMoments.Text = dic("ENDMOMENTS")

		'ONGLET 4
		Tab_Res.Text = dic("RESULTS")
		B_Calcul.Text = dic("CALCUL")
		B_CalcSheet.Text = dic("CALSHEET")
		L_Combination.Text = dic("COMBINATION")
		L_Position.Text = dic("POSITION")

		' The result boxes lose their borders and receive a dictionary word, " R" at the current
		' font, and then a lowered 7-point index such as pl, el or cr,L.
		RTB_ap.BorderStyle = BorderStyle.None
		RTB_ap.Text = String.Empty
		RTB_ap.SelectionCharOffset = 0
		RTB_ap.SelectedText = dic("AP")
		RTB_ap.SelectedText = " R"
		RTB_ap.SelectionFont = f4p
		RTB_ap.SelectionCharOffset = -3
		RTB_ap.SelectedText = "pl"

		RTB_ae.BorderStyle = BorderStyle.None
		RTB_ae.Text = String.Empty
		RTB_ae.SelectedText = dic("AE")
		RTB_ae.SelectedText = " R"
		RTB_ae.SelectionFont = f4p
		RTB_ae.SelectionCharOffset = -3
		RTB_ae.SelectedText = "el"

		RTB_acL.BorderStyle = BorderStyle.None
		RTB_acL.Text = String.Empty
		RTB_acL.SelectedText = dic("AC")
		RTB_acL.SelectedText = " R"
		RTB_acL.SelectionFont = f4p
		RTB_acL.SelectionCharOffset = -3
		RTB_acL.SelectedText = "cr,L"


		' "Local" and "Global" are literal strings, so these two group captions do not change with
		' the language.
		GB_local.Text = "Local"
		RTB_loc_rs.BorderStyle = BorderStyle.None
		RTB_loc_rs.Text = String.Empty
		RTB_loc_rs.SelectedText = dic("LOCRS")
		RTB_loc_rs.SelectionFont = f4s
		RTB_loc_rs.SelectedText = " l"
		RTB_loc_rs.SelectionFont = f4p
		RTB_loc_rs.SelectionCharOffset = -3
		RTB_loc_rs.SelectedText = "L"
		RTB_loc_if.BorderStyle = BorderStyle.None
		RTB_loc_if.Text = String.Empty
		RTB_loc_if.SelectedText = dic("LOCIF")
		RTB_loc_if.SelectionFont = f4s
		RTB_loc_if.SelectedText = " c"
		RTB_loc_if.SelectionFont = f4p
		RTB_loc_if.SelectionCharOffset = -3
		RTB_loc_if.SelectedText = "L"
		RTB_loc_verif.BorderStyle = BorderStyle.None
		GB_global.Text = "Global"
		RTB_acGy.BorderStyle = BorderStyle.None
		RTB_glo_rsy.BorderStyle = BorderStyle.None
		RTB_acGz.BorderStyle = BorderStyle.None
		RTB_glo_rsz.BorderStyle = BorderStyle.None
		RTB_glo_if.BorderStyle = BorderStyle.None
		RTB_glo_verif.BorderStyle = BorderStyle.None


		' Built like the local buckling labels: a dictionary word followed by a Symbol chi with a
		' lowered G.
		RTB_glo_if.Text = String.Empty
		RTB_glo_if.SelectedText = dic("GLOIF")
		RTB_glo_if.SelectionFont = f4s
		RTB_glo_if.SelectedText = " c"
		RTB_glo_if.SelectionFont = f4p
		RTB_glo_if.SelectionCharOffset = -3
		RTB_glo_if.SelectedText = "G"

		' The deformed-shape list is emptied before refilling, so repeated calls do not append a
		' second set of entries. Clear also drops the selection, so index 0 is selected again, and
		' every language change resets this choice to the first entry.
		CB_Deformee.Items.Clear()
		CB_Deformee.Items.Add(dic("DEFMOD"))
		CB_Deformee.Items.Add(dic("DEFMODEL"))
		CB_Deformee.Items.Add(dic("DEFMODPL"))
		CB_Deformee.SelectedIndex() = 0

		' This box is cleared and refilled with a single dictionary string, with no font or offset
		' changes.
		RTB_Noverif.Text = String.Empty
		RTB_Noverif.SelectedText = dic("NOVERIF")


	End Sub


	'################################################################################################################################################
	'################################################################################################################################################
	'                                                        FIN DE L'INITIALISATION DU FORM1
	'################################################################################################################################################
	'################################################################################################################################################


	'################################################################################################################################################
	'################################################################################################################################################
	'                                                        DEFINITION ONGLET GENERAL  : ALLURE
	'################################################################################################################################################
	'################################################################################################################################################

	Private Sub RB_S235_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_S235.CheckedChanged, RB_S275.CheckedChanged, RB_S355.CheckedChanged, RB_S420.CheckedChanged, RB_S460.CheckedChanged
		' One handler serves all five standard grade buttons and re-reads them in order, so the
		' sender does not matter. When the check moves between two of them, both raise
		' CheckedChanged, and both calls assign the same grade. RB_SOther is not in the Handles
		' list, but checking it unchecks a standard button whose event reaches this last branch
		' and sets Nuance to 0. If no button is checked, Nuance keeps its previous value.
		If RB_S235.Checked = True Then
			Profile_choisi.Nuance = 235
		ElseIf RB_S275.Checked = True Then
			Profile_choisi.Nuance = 275
		ElseIf RB_S355.Checked = True Then
			Profile_choisi.Nuance = 355
		ElseIf RB_S420.Checked = True Then
			Profile_choisi.Nuance = 420
		ElseIf RB_S460.Checked = True Then
			Profile_choisi.Nuance = 460
		ElseIf RB_SOther.Checked = True Then
			Profile_choisi.Nuance = 0
		End If
		' Reached on every grade event, including the one raised by the button losing its check.
		Onglet_res_mode_brouillard()
	End Sub
	''' <summary>
	''' Click fires on each click, even when RB_SOther is already checked, so the creator form opens
	''' every time. ShowDialog with Me as owner blocks this handler until that form is closed.
	''' </summary>
	Private Sub RB_SOther_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RB_SOther.Click
		Dim CreaNuance As New Steel_grade_creator
		CreaNuance.ShowDialog(Me)
	End Sub
	Private Sub RB_EN10219_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_EN10219.CheckedChanged
		' Any unchecked state of RB_EN10219 falls to the Else branch and sets Norme to 10210, so
		' checking another standard button always gives 10210.
		If RB_EN10219.Checked = True Then
			Profile_choisi.Norme = 10219
			' EN 10219 and the elliptic shape are kept apart: the EHS button is disabled here and
			' cleared if checked. Clearing it raises RB_EHS_CheckedChanged before this handler
			' continues. With no other shape checked, that nested call takes its Else branch,
			' re-enables RB_EN10219 and sets HS to "Square".
			RB_EHS.Enabled = False
			If RB_EHS.Checked = True Then
				RB_EHS.Checked = False
			End If
		Else
			Profile_choisi.Norme = 10210
			RB_EHS.Enabled = True
		End If
		' Setting SelectedIndex to 1 selects the second entry. It throws
		' ArgumentOutOfRangeException when the reloaded list has fewer than two items. That
		' exception, and any from Charg_LB_Profile, is swallowed, leaving the list as the reload
		' left it.
		Try
			Charg_LB_Profile(Langue)
			LB_Profile.SelectedIndex = 1
		Catch ex As Exception
		End Try
		' Called whether or not the reload and selection succeeded.
		Onglet_res_mode_brouillard()
	End Sub
	Private Sub RB_EHS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_EHS.CheckedChanged, RB_CHS.CheckedChanged, RB_RHS.CheckedChanged
		' Selecting the elliptic shape disables EN 10219 and clears it if checked. The nested
		' RB_EN10219_CheckedChanged then sets Norme to 10210, re-enables RB_EHS, reloads the list
		' and calls Onglet_res_mode_brouillard. Only after that does this handler reload the list
		' a second time.
		If RB_EHS.Checked = True Then
			Profile_choisi.HS = "Elliptic"
			RB_EN10219.Enabled = False
			If RB_EN10219.Checked = True Then
				RB_EN10219.Checked = False
			End If
		Else
			RB_EN10219.Enabled = True
			' Non-elliptic states are resolved by elimination: RHS first, then CHS, otherwise
			' "Square". RB_SHS is never read and is not in the Handles list, so choosing it
			' arrives here through the event of the button it unchecks. For example, going from
			' RHS to SHS raises the RHS event, and HS becomes "Square".
			If RB_RHS.Checked = True Then
				Profile_choisi.HS = "Rectangular"
			ElseIf RB_CHS.Checked = True Then
				Profile_choisi.HS = "Circular"
			Else
				Profile_choisi.HS = "Square"
			End If
		End If
		' Same reload and second-entry selection as in the standard handler, with any exception
		' ignored. When HS was set by a nested call from the standard handler, the list is
		' reloaded once there and once here.
		Try
			Charg_LB_Profile(Langue)
			LB_Profile.SelectedIndex = 1
		Catch ex As Exception
		End Try
		Onglet_res_mode_brouillard()
	End Sub
End Class
