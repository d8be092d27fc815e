Public Class frm_Calculation_Parameters

    ''' <summary>
    ''' Formulaire d'affichage et de modification des paramètres de calcul
    ''' </summary>
    Private Sub frm_Calculation_Parameters_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Each dic(...) lookup below uses the Dictionary indexer, so a key missing from this
        ' language's dictionary throws KeyNotFoundException and stops Load, leaving the remaining
        ' boxes and labels unfilled.
        Dim dic As Dictionary(Of String, String) = Dictionnaire(Langue)

        'RHS parameters for critical load calculations
        L_RHS_pCLcal.Text = dic("RHS_pCLcal")
        ' When the text actually changes, assigning Text here raises the box's TextChanged
        ' handler, so during Load each value is parsed again and written back to
        ' Parametres_calcul; a value that round-trips as the same number leaves the setting
        ' unchanged.
        TB_RHS_nbwpW.Text = Parametres_calcul.number_web_walls
        L_RHS_nbwpW.Text = dic("RHS_nbwpW")
        TB_RHS_nbwpF.Text = Parametres_calcul.number_flange_walls
        L_RHS_nbwpF.Text = dic("RHS_nbwpF")
        TB_RHS_nbwpC.Text = Parametres_calcul.number_corner_walls
        L_RHS_nbwpC.Text = dic("RHS_nbwpC")
        ' The Double is turned into text in the current culture's format, and the handler reads it
        ' back as the same number only when that culture's decimal separator matches
        ' MyConst.SEPARATEURDECIMAL.
        TB_RHS_hwtol.Text = Parametres_calcul.halfwavelength_tolerance
        L_RHS_hwtol.Text = dic("RHS_hwtol")
        TB_RHS_maxnbit.Text = Parametres_calcul.numbermax_iterations
        L_RHS_maxnbit.Text = dic("RHS_maxnbit")

        'RHS parameters for plastic load calculations
        L_RHS_pPLcal.Text = dic("RHS_pPLcal")
        TB_RHS_fpWaF.Text = Parametres_calcul.numbfib_WaF
        L_RHS_fpWaF.Text = dic("RHS_fpWaF")
        TB_RHS_fpWaW.Text = Parametres_calcul.numbfib_WaW
        L_RHS_fpWaW.Text = dic("RHS_fpWaW")
        TB_RHS_fpFaF.Text = Parametres_calcul.numbfib_FaF
        L_RHS_fpFaF.Text = dic("RHS_fpFaF")
        TB_RHS_fpFaW.Text = Parametres_calcul.numbfib_FaW
        L_RHS_fpFaW.Text = dic("RHS_fpFaW")
        TB_RHS_fpCaF.Text = Parametres_calcul.numbfib_CaF
        L_RHS_fpCaF.Text = dic("RHS_fpCaF")
        TB_RHS_fpCaW.Text = Parametres_calcul.numbfib_CaW
        L_RHS_fpCaW.Text = dic("RHS_fpCaW")
        TB_RHS_maxnbls.Text = Parametres_calcul.numbermax_loadsteps
        L_RHS_maxnbls.Text = dic("RHS_maxnbls")
        TB_RHS_alpha.Text = Parametres_calcul.alpha
        L_RHS_alpha.Text = dic("RHS_alpha")
        TB_RHS_maxnbitps.Text = Parametres_calcul.numbermax_iterperstep
        L_RHS_maxnbitps.Text = dic("RHS_maxnbitps")
        TB_RHS_beta.Text = Parametres_calcul.beta
        L_RHS_beta.Text = dic("RHS_beta")

        'EHS parameters for critical load calculations
        L_EHS_pCLcal.Text = dic("RHS_pCLcal")
        ' The section headings above reuse the RHS_pCLcal and RHS_pPLcal keys, so the EHS
        ' critical-load and plastic-load titles show the same text as their RHS counterparts.
        TB_EHS_nbwpN.Text = Parametres_calcul.EHS_El_numbofwalls
        L_EHS_nbwpN.Text = dic("EHS_nbwpN")
        TB_EHS_maxnbs.Text = Parametres_calcul.EHS_EL_maxnumbsteps
        L_EHS_maxnbs.Text = dic("EHS_maxnbs")
        TB_EHS_par.Text = Parametres_calcul.EHS_EL_parameter
        L_EHS_par.Text = dic("EHS_par")

        'EHS parameters for plastic load calculations
        L_EHS_pPLcal.Text = dic("RHS_pPLcal")
        TB_EHS_nbw.Text = Parametres_calcul.EHS_Pl_numbofwalls
        L_EHS_nbw.Text = dic("EHS_nbw")
        TB_EHS_nbf.Text = Parametres_calcul.EHS_Pl_numboffibers
        L_EHS_nbf.Text = dic("EHS_nbf")
        TB_EHS_maxnbls.Text = Parametres_calcul.EHS_Pl_maxnumbloadsteps
        L_EHS_maxnbls.Text = dic("EHS_maxnbls")
        TB_EHS_alpha.Text = Parametres_calcul.EHS_Pl_alpha
        L_EHS_alpha.Text = dic("EHS_alpha")
        TB_EHS_maxnbitps.Text = Parametres_calcul.EHS_Pl_maxnumbitersteps
        L_EHS_maxnbitps.Text = dic("EHS_maxnbitps")
        TB_EHS_beta.Text = Parametres_calcul.EHS_Pl_beta
        L_EHS_beta.Text = dic("EHS_beta")

        'Cross section resistance
        If Parametres_calcul.DefBMethod = True Then
            ' If this button was not already checked, setting Checked raises CheckedChanged, which
            ' RB_SBM_CheckedChanged handles to keep StrBMethod consistent with the choice; if it
            ' was already checked, no event fires and StrBMethod is left as it was.
            RB_DBM.Checked = True
        Else
            RB_SBM.Checked = True
        End If

    End Sub


    '-- Fonctions events RHS--'
    Private Sub TB_RHS_nbwpW_TextChanged(sender As Object, e As EventArgs) Handles TB_RHS_nbwpW.TextChanged
        Try
            ' This runs on every keystroke. Text that Convert.ToInt32 rejects (empty, "12.5",
            ' "abc", or out of Int32 range like "3000000000") throws, and the empty Catch swallows
            ' it, so the setting keeps its last valid value. For example, replacing "8" with "10"
            ' goes through "" (8 stays), then "1" (sets 1), then "10" (sets 10).
            Parametres_calcul.number_web_walls = Convert.ToInt32(TB_RHS_nbwpW.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_RHS_nbwpF_TextChanged(sender As Object, e As EventArgs) Handles TB_RHS_nbwpF.TextChanged
        Try
            ' Same parse-or-keep pattern; nothing here checks the range, so "0" or "-3" is stored
            ' as typed.
            Parametres_calcul.number_flange_walls = Convert.ToInt32(TB_RHS_nbwpF.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_RHS_nbwpC_TextChanged(sender As Object, e As EventArgs) Handles TB_RHS_nbwpC.TextChanged
        Try
            Parametres_calcul.number_corner_walls = Convert.ToInt32(TB_RHS_nbwpC.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_RHS_hwtol_TextChanged(sender As Object, e As EventArgs) Handles TB_RHS_hwtol.TextChanged
        Try
            If MyConst.SEPARATEURDECIMAL = "." Then
                Parametres_calcul.halfwavelength_tolerance = Convert.ToDouble(Replace(TB_RHS_hwtol.Text, ",", "."))
            Else
                ' In the comma branch, "2.5" becomes "2,5", which gives 2.5 only when the current
                ' culture also uses a comma as its decimal separator.
                Parametres_calcul.halfwavelength_tolerance = Convert.ToDouble(Replace(TB_RHS_hwtol.Text, ".", ","))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_RHS_maxnbit_TextChanged(sender As Object, e As EventArgs) Handles TB_RHS_maxnbit.TextChanged
        Try
            Parametres_calcul.numbermax_iterations = Convert.ToInt32(TB_RHS_maxnbit.Text)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The six numbfib_ handlers each write only their own field from their own box, with the same
    ''' silent fallback on text that does not parse.
    ''' </summary>
    Private Sub TB_RHS_fpWaF_TextChanged(sender As Object, e As EventArgs) Handles TB_RHS_fpWaF.TextChanged
        Try
            Parametres_calcul.numbfib_WaF = Convert.ToInt32(TB_RHS_fpWaF.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_RHS_fpWaW_TextChanged(sender As Object, e As EventArgs) Handles TB_RHS_fpWaW.TextChanged
        Try
            Parametres_calcul.numbfib_WaW = Convert.ToInt32(TB_RHS_fpWaW.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_RHS_fpFaF_TextChanged(sender As Object, e As EventArgs) Handles TB_RHS_fpFaF.TextChanged
        Try
            Parametres_calcul.numbfib_FaF = Convert.ToInt32(TB_RHS_fpFaF.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_RHS_fpFaW_TextChanged(sender As Object, e As EventArgs) Handles TB_RHS_fpFaW.TextChanged
        Try
            Parametres_calcul.numbfib_FaW = Convert.ToInt32(TB_RHS_fpFaW.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_RHS_fpCaF_TextChanged(sender As Object, e As EventArgs) Handles TB_RHS_fpCaF.TextChanged
        Try
            Parametres_calcul.numbfib_CaF = Convert.ToInt32(TB_RHS_fpCaF.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_RHS_fpCaW_TextChanged(sender As Object, e As EventArgs) Handles TB_RHS_fpCaW.TextChanged
        Try
            Parametres_calcul.numbfib_CaW = Convert.ToInt32(TB_RHS_fpCaW.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_RHS_maxnbls_TextChanged(sender As Object, e As EventArgs) Handles TB_RHS_maxnbls.TextChanged
        Try
            Parametres_calcul.numbermax_loadsteps = Convert.ToInt32(TB_RHS_maxnbls.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_RHS_alpha_TextChanged(sender As Object, e As EventArgs) Handles TB_RHS_alpha.TextChanged
        Try
            ' Same separator normalization as the tolerance handler; a half-typed value such as
            ' "0," is rewritten to "0." and either parses to 0 or fails depending on the culture,
            ' so intermediate keystrokes can briefly store a different alpha.
            If MyConst.SEPARATEURDECIMAL = "." Then
                Parametres_calcul.alpha = Convert.ToDouble(Replace(TB_RHS_alpha.Text, ",", "."))
            Else
                Parametres_calcul.alpha = Convert.ToDouble(Replace(TB_RHS_alpha.Text, ".", ","))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_RHS_maxnbitps_TextChanged(sender As Object, e As EventArgs) Handles TB_RHS_maxnbitps.TextChanged
        Try
            Parametres_calcul.numbermax_iterperstep = Convert.ToInt32(TB_RHS_maxnbitps.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_RHS_beta_TextChanged(sender As Object, e As EventArgs) Handles TB_RHS_beta.TextChanged
        Try
            If MyConst.SEPARATEURDECIMAL = "." Then
                Parametres_calcul.beta = Convert.ToDouble(Replace(TB_RHS_beta.Text, ",", "."))
            Else
                Parametres_calcul.beta = Convert.ToDouble(Replace(TB_RHS_beta.Text, ".", ","))
            End If
        Catch ex As Exception

        End Try
    End Sub

    '-- Fonctions events EHS--'
    Private Sub TB_EHS_nbwpN_TextChanged(sender As Object, e As EventArgs) Handles TB_EHS_nbwpN.TextChanged
        ' The EHS handlers mirror the RHS ones field for field; each one touches only its own
        ' Parametres_calcul member, so the two sections never overwrite each other's settings.
        Try
            Parametres_calcul.EHS_El_numbofwalls = Convert.ToInt32(TB_EHS_nbwpN.Text)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TB_EHS_maxnbs_TextChanged(sender As Object, e As EventArgs) Handles TB_EHS_maxnbs.TextChanged
        Try
            Parametres_calcul.EHS_EL_maxnumbsteps = Convert.ToInt32(TB_EHS_maxnbs.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_EHS_par_TextChanged(sender As Object, e As EventArgs) Handles TB_EHS_par.TextChanged
        Try
            ' EHS_EL_parameter is the only decimal value in the EHS critical-load group and goes
            ' through the same separator rewrite before parsing.
            If MyConst.SEPARATEURDECIMAL = "." Then
                Parametres_calcul.EHS_EL_parameter = Convert.ToDouble(Replace(TB_EHS_par.Text, ",", "."))
            Else
                Parametres_calcul.EHS_EL_parameter = Convert.ToDouble(Replace(TB_EHS_par.Text, ".", ","))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_EHS_nbw_TextChanged(sender As Object, e As EventArgs) Handles TB_EHS_nbw.TextChanged
        Try
            Parametres_calcul.EHS_Pl_numbofwalls = Convert.ToInt32(TB_EHS_nbw.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_EHS_nbf_TextChanged(sender As Object, e As EventArgs) Handles TB_EHS_nbf.TextChanged
        Try
            Parametres_calcul.EHS_Pl_numboffibers = Convert.ToInt32(TB_EHS_nbf.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_EHS_maxnbls_TextChanged(sender As Object, e As EventArgs) Handles TB_EHS_maxnbls.TextChanged
        Try
            Parametres_calcul.EHS_Pl_maxnumbloadsteps = Convert.ToInt32(TB_EHS_maxnbls.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_EHS_alpha_TextChanged(sender As Object, e As EventArgs) Handles TB_EHS_alpha.TextChanged
        Try
            ' As with the RHS alpha and beta, an empty box or a lone separator fails to parse, and
            ' the previous EHS_Pl_alpha is kept.
            If MyConst.SEPARATEURDECIMAL = "." Then
                Parametres_calcul.EHS_Pl_alpha = Convert.ToDouble(Replace(TB_EHS_alpha.Text, ",", "."))
            Else
                Parametres_calcul.EHS_Pl_alpha = Convert.ToDouble(Replace(TB_EHS_alpha.Text, ".", ","))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_EHS_maxnbitps_TextChanged(sender As Object, e As EventArgs) Handles TB_EHS_maxnbitps.TextChanged
        Try
            Parametres_calcul.EHS_Pl_maxnumbitersteps = Convert.ToInt32(TB_EHS_maxnbitps.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_EHS_beta_TextChanged(sender As Object, e As EventArgs) Handles TB_EHS_beta.TextChanged
        Try
            If MyConst.SEPARATEURDECIMAL = "." Then
                Parametres_calcul.EHS_Pl_beta = Convert.ToDouble(Replace(TB_EHS_beta.Text, ",", "."))
            Else
                Parametres_calcul.EHS_Pl_beta = Convert.ToDouble(Replace(TB_EHS_beta.Text, ".", ","))
            End If
        Catch ex As Exception

        End Try
    End Sub

    '-- Fonctions cross section resistance --'
    Private Sub RB_SBM_CheckedChanged(sender As Object, e As EventArgs) Handles RB_SBM.CheckedChanged, RB_DBM.CheckedChanged
        ' Wired to both radio buttons, so it runs for either button's CheckedChanged event. Each
        ' run reads only RB_SBM.Checked and writes both flags, so the final state is always
        ' StrBMethod = RB_SBM.Checked and DefBMethod = its opposite, with exactly one of them
        ' True.
        If RB_SBM.Checked Then
            Parametres_calcul.DefBMethod = False
            Parametres_calcul.StrBMethod = True
        Else
            ' Taken whenever RB_SBM is not checked, whatever the state of RB_DBM, so DefBMethod
            ' becomes True even if the event came from RB_SBM being cleared with no other button
            ' checked.
            Parametres_calcul.DefBMethod = True
            Parametres_calcul.StrBMethod = False
        End If
    End Sub

End Class
