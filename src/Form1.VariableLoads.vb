' Keeps the shared Chargement load record in step with the load-input tab. Each numeric text box
' handler converts the typed text to a Double, writes it to the matching Chargement field and,
' where a moment diagram depends on the box, queues a repaint of it. Each check box enables its
' text boxes when checked; when unchecked it disables them and writes "0" into them, which
' re-enters the text handlers so the stored values drop to zero. The Paint handlers pass the text
' boxes, including the span length TB_L, to Diag_moment rather than reading Chargement. Every
' TextChanged and CheckedChanged handler here ends by calling Onglet_res_mode_brouillard, even
' when parsing fails.
Option Strict On
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Chargement et conditions initiales"

#Region "Onglet de saisie du chargement et conditions d'extrémités"

    ''' <summary>
    ''' Stores the right-hand end moment typed for Gyy. Every numeric handler below follows the same
    ''' steps: request a repaint, parse the text with the decimal separator normalised, store the
    ''' value in Chargement, then call Onglet_res_mode_brouillard.
    ''' </summary>
    Private Sub TB_GyyMr_TextChanged(sender As Object, e As EventArgs) Handles TB_GyyMr.TextChanged
        Try
            ' The repaint is requested before the parse, so it is queued even when the text does
            ' not parse. The paint handlers pass the text boxes themselves to Diag_moment, not
            ' Chargement, so the diagram follows what is typed.
            PB_Gyy.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.GyyMr = Convert.ToDouble(Replace(TB_GyyMr.Text, ",", "."))
            Else
                Chargement.GyyMr = Convert.ToDouble(Replace(TB_GyyMr.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        ' This call sits outside the Try, so it also runs after a failed parse. During typing it
        ' therefore runs on every keystroke, including for partial text such as "-" that does not
        ' convert.
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Redraws the Gzz diagram from the current text of TB_L and the four Gzz text boxes. Each Gzz
    ''' TextChanged handler below invalidates PB_Gzz, so this runs after every edit.
    ''' </summary>
    Private Sub PB_Gzz_Paint(sender As Object, e As PaintEventArgs) Handles PB_Gzz.Paint
        Diag_moment(PB_Gzz, TB_L, TB_GzzDisLoad, TB_GzzPointLoad, TB_GzzMl, TB_GzzMr, e)
    End Sub

    ''' <summary>
    ''' Stores GzzDisLoad the same way as TB_GyyMr_TextChanged. A failed parse keeps the last valid
    ''' value in Chargement, but PB_Gzz is still invalidated.
    ''' </summary>
    Private Sub TB_GzzDisLoad_TextChanged(sender As Object, e As EventArgs) Handles TB_GzzDisLoad.TextChanged
        Try
            PB_Gzz.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.GzzDisLoad = Convert.ToDouble(Replace(TB_GzzDisLoad.Text, ",", "."))
            Else
                Chargement.GzzDisLoad = Convert.ToDouble(Replace(TB_GzzDisLoad.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Stores GzzPointLoad. All four Gzz fields share PB_Gzz, so editing any one of them redraws
    ''' the whole Gzz diagram.
    ''' </summary>
    Private Sub TB_GzzPointLoad_TextChanged(sender As Object, e As EventArgs) Handles TB_GzzPointLoad.TextChanged
        Try
            PB_Gzz.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.GzzPointLoad = Convert.ToDouble(Replace(TB_GzzPointLoad.Text, ",", "."))
            Else
                Chargement.GzzPointLoad = Convert.ToDouble(Replace(TB_GzzPointLoad.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Stores GzzMl. TB_GzzMl and TB_GzzMr are the last two text boxes passed, in that order, to
    ''' Diag_moment for PB_Gzz.
    ''' </summary>
    Private Sub TB_GzzMl_TextChanged(sender As Object, e As EventArgs) Handles TB_GzzMl.TextChanged
        Try
            PB_Gzz.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.GzzMl = Convert.ToDouble(Replace(TB_GzzMl.Text, ",", "."))
            Else
                Chargement.GzzMl = Convert.ToDouble(Replace(TB_GzzMl.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Stores GzzMr. No check box in this file disables or resets the Gzz text boxes, so they stay
    ''' editable.
    ''' </summary>
    Private Sub TB_GzzMr_TextChanged(sender As Object, e As EventArgs) Handles TB_GzzMr.TextChanged
        Try
            PB_Gzz.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.GzzMr = Convert.ToDouble(Replace(TB_GzzMr.Text, ",", "."))
            Else
                Chargement.GzzMr = Convert.ToDouble(Replace(TB_GzzMr.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Stores Q1AxialEffort and updates the sign label L_Q1IndicN. No picture box here depends on
    ''' this value, so nothing is invalidated.
    ''' </summary>
    Private Sub TB_Q1AxialEffort_TextChanged(sender As Object, e As EventArgs) Handles TB_Q1AxialEffort.TextChanged
        Try
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q1AxialEffort = Convert.ToDouble(Replace(TB_Q1AxialEffort.Text, ",", "."))
            Else
                Chargement.Q1AxialEffort = Convert.ToDouble(Replace(TB_Q1AxialEffort.Text, ".", ","))
            End If
            ' A negative value shows Traction and a positive value shows Compression; for example
            ' "-12.5" gives -12.5 and shows Traction. Exactly 0 hides the label. A failed parse
            ' skips this whole block, so the label keeps describing the last valid value.
            If Chargement.Q1AxialEffort < 0 Then
                L_Q1IndicN.Text = "Traction"
                L_Q1IndicN.Visible = True
            ElseIf Chargement.Q1AxialEffort > 0 Then
                L_Q1IndicN.Text = "Compression"
                L_Q1IndicN.Visible = True
            Else
                L_Q1IndicN.Visible = False
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Checking only re-enables the box. Its text is still the "0" written when it was last
    ''' unchecked, so the load counts again only once a new value is typed.
    ''' </summary>
    Private Sub CB_Q1yyDisLoad_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Q1yyDisLoad.CheckedChanged
        If CB_Q1yyDisLoad.Checked Then
            TB_Q1yyDisLoad.Enabled = True
        Else
            TB_Q1yyDisLoad.Enabled = False
            ' When the text was not already "0", this assignment raises
            ' TB_Q1yyDisLoad_TextChanged. That handler stores 0 in Chargement and redraws
            ' PB_Q1yy, so an unchecked load contributes nothing. "0" parses the same way under
            ' either separator.
            TB_Q1yyDisLoad.Text = "0"
        End If
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Unchecking writes "0". Its TextChanged handler zeroes Chargement.Q1yyPointLoad before the
    ''' call at the end of this method runs.
    ''' </summary>
    Private Sub CB_Q1yyPointLoad_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Q1yyPointLoad.CheckedChanged
        If CB_Q1yyPointLoad.Checked Then
            TB_Q1yyPointLoad.Enabled = True
        Else
            TB_Q1yyPointLoad.Enabled = False
            TB_Q1yyPointLoad.Text = "0"
        End If
        ' This runs after the nested TextChanged handler has already called it, so unchecking can
        ' trigger Onglet_res_mode_brouillard twice.
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' One check box governs both Q1yy end moments, so they are enabled, disabled and zeroed
    ''' together.
    ''' </summary>
    Private Sub CB_Q1yyEndMoments_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Q1yyEndMoments.CheckedChanged
        If CB_Q1yyEndMoments.Checked Then
            TB_Q1yyMl.Enabled = True
            TB_Q1yyMr.Enabled = True
        Else
            TB_Q1yyMl.Enabled = False
            TB_Q1yyMr.Enabled = False
            ' Each assignment raises its own TextChanged handler, so Q1yyMl and Q1yyMr are both
            ' reset in Chargement and PB_Q1yy is invalidated.
            TB_Q1yyMl.Text = "0"
            TB_Q1yyMr.Text = "0"
        End If
        ' Unchecking can run Onglet_res_mode_brouillard up to three times: once from each reset
        ' text box and once here.
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Q1zz counterpart of CB_Q1yyDisLoad_CheckedChanged. The reset flows through
    ''' TB_Q1zzDisLoad_TextChanged into Chargement.Q1zzDisLoad and PB_Q1zz.
    ''' </summary>
    Private Sub CB_Q1zzDisLoad_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Q1zzDisLoad.CheckedChanged
        If CB_Q1zzDisLoad.Checked Then
            TB_Q1zzDisLoad.Enabled = True
        Else
            TB_Q1zzDisLoad.Enabled = False
            TB_Q1zzDisLoad.Text = "0"
        End If
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' A TextBox raises TextChanged on a programmatic change even while disabled, so disabling
    ''' before writing "0" still zeroes Chargement.Q1zzPointLoad.
    ''' </summary>
    Private Sub CB_Q1zzPointLoad_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Q1zzPointLoad.CheckedChanged
        If CB_Q1zzPointLoad.Checked Then
            TB_Q1zzPointLoad.Enabled = True
        Else
            TB_Q1zzPointLoad.Enabled = False
            TB_Q1zzPointLoad.Text = "0"
        End If
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Zeroes Q1zzMl first and then Q1zzMr, each through its own TextChanged handler.
    ''' </summary>
    Private Sub CB_Q1zzEndMoments_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Q1zzEndMoments.CheckedChanged
        If CB_Q1zzEndMoments.Checked Then
            TB_Q1zzMl.Enabled = True
            TB_Q1zzMr.Enabled = True
        Else
            TB_Q1zzMl.Enabled = False
            TB_Q1zzMr.Enabled = False
            TB_Q1zzMl.Text = "0"
            TB_Q1zzMr.Text = "0"
        End If
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Draws the Q1yy diagram with the same Diag_moment routine as PB_Gzz, so a change to
    ''' Diag_moment affects every diagram in this file.
    ''' </summary>
    Private Sub PB_Q1yy_Paint(sender As Object, e As PaintEventArgs) Handles PB_Q1yy.Paint
        Diag_moment(PB_Q1yy, TB_L, TB_Q1yyDisLoad, TB_Q1yyPointLoad, TB_Q1yyMl, TB_Q1yyMr, e)
    End Sub

    ''' <summary>
    ''' Stores Q1yyDisLoad. This handler is also reached when CB_Q1yyDisLoad is unchecked and the
    ''' text is forced to "0".
    ''' </summary>
    Private Sub TB_Q1yyDisLoad_TextChanged(sender As Object, e As EventArgs) Handles TB_Q1yyDisLoad.TextChanged
        Try
            PB_Q1yy.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q1yyDisLoad = Convert.ToDouble(Replace(TB_Q1yyDisLoad.Text, ",", "."))
            Else
                Chargement.Q1yyDisLoad = Convert.ToDouble(Replace(TB_Q1yyDisLoad.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Stores Q1yyPointLoad. Clearing the box keeps the previous value in Chargement rather than
    ''' storing zero, because "" does not convert.
    ''' </summary>
    Private Sub TB_Q1yyPointLoad_TextChanged(sender As Object, e As EventArgs) Handles TB_Q1yyPointLoad.TextChanged
        Try
            PB_Q1yy.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q1yyPointLoad = Convert.ToDouble(Replace(TB_Q1yyPointLoad.Text, ",", "."))
            Else
                Chargement.Q1yyPointLoad = Convert.ToDouble(Replace(TB_Q1yyPointLoad.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Stores Q1yyMl. When CB_Q1yyEndMoments is unchecked, this handler runs before TB_Q1yyMr is
    ''' reset.
    ''' </summary>
    Private Sub TB_Q1yyMl_TextChanged(sender As Object, e As EventArgs) Handles TB_Q1yyMl.TextChanged
        Try
            PB_Q1yy.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q1yyMl = Convert.ToDouble(Replace(TB_Q1yyMl.Text, ",", "."))
            Else
                Chargement.Q1yyMl = Convert.ToDouble(Replace(TB_Q1yyMl.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Stores Q1yyMr. Between the two resets of an uncheck, Chargement briefly holds Q1yyMl = 0
    ''' with the old Q1yyMr, and Onglet_res_mode_brouillard is called in that state.
    ''' </summary>
    Private Sub TB_Q1yyMr_TextChanged(sender As Object, e As EventArgs) Handles TB_Q1yyMr.TextChanged
        Try
            PB_Q1yy.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q1yyMr = Convert.ToDouble(Replace(TB_Q1yyMr.Text, ",", "."))
            Else
                Chargement.Q1yyMr = Convert.ToDouble(Replace(TB_Q1yyMr.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Draws the Q1zz diagram whenever one of the four Q1zz text handlers invalidates it.
    ''' </summary>
    Private Sub PB_Q1zz_Paint(sender As Object, e As PaintEventArgs) Handles PB_Q1zz.Paint
        Diag_moment(PB_Q1zz, TB_L, TB_Q1zzDisLoad, TB_Q1zzPointLoad, TB_Q1zzMl, TB_Q1zzMr, e)
    End Sub

    ''' <summary>
    ''' Stores Q1zzDisLoad with no sign or range check, so negative values are kept as typed.
    ''' </summary>
    Private Sub TB_Q1zzDisLoad_TextChanged(sender As Object, e As EventArgs) Handles TB_Q1zzDisLoad.TextChanged
        Try
            PB_Q1zz.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q1zzDisLoad = Convert.ToDouble(Replace(TB_Q1zzDisLoad.Text, ",", "."))
            Else
                Chargement.Q1zzDisLoad = Convert.ToDouble(Replace(TB_Q1zzDisLoad.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Stores Q1zzPointLoad. Invalidate only queues a paint, so Diag_moment runs later, after this
    ''' handler and Onglet_res_mode_brouillard have returned.
    ''' </summary>
    Private Sub TB_Q1zzPointLoad_TextChanged(sender As Object, e As EventArgs) Handles TB_Q1zzPointLoad.TextChanged
        Try
            PB_Q1zz.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q1zzPointLoad = Convert.ToDouble(Replace(TB_Q1zzPointLoad.Text, ",", "."))
            Else
                Chargement.Q1zzPointLoad = Convert.ToDouble(Replace(TB_Q1zzPointLoad.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Stores Q1zzMl. CB_Q1zzEndMoments zeroes this value together with Q1zzMr.
    ''' </summary>
    Private Sub TB_Q1zzMl_TextChanged(sender As Object, e As EventArgs) Handles TB_Q1zzMl.TextChanged
        Try
            PB_Q1zz.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q1zzMl = Convert.ToDouble(Replace(TB_Q1zzMl.Text, ",", "."))
            Else
                Chargement.Q1zzMl = Convert.ToDouble(Replace(TB_Q1zzMl.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Stores Q1zzMr, the last Q1 field. The handlers below repeat the same pattern with the Q2
    ''' fields and controls.
    ''' </summary>
    Private Sub TB_Q1zzMr_TextChanged(sender As Object, e As EventArgs) Handles TB_Q1zzMr.TextChanged
        Try
            PB_Q1zz.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q1zzMr = Convert.ToDouble(Replace(TB_Q1zzMr.Text, ",", "."))
            Else
                Chargement.Q1zzMr = Convert.ToDouble(Replace(TB_Q1zzMr.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Q2 counterpart of TB_Q1AxialEffort_TextChanged, driving L_Q2IndicN. Like the Q1 version, it
    ''' invalidates no picture box.
    ''' </summary>
    Private Sub TB_Q2AxialEffort_TextChanged(sender As Object, e As EventArgs) Handles TB_Q2AxialEffort.TextChanged

        Try
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q2AxialEffort = Convert.ToDouble(Replace(TB_Q2AxialEffort.Text, ",", "."))
            Else
                Chargement.Q2AxialEffort = Convert.ToDouble(Replace(TB_Q2AxialEffort.Text, ".", ","))
            End If
            ' Uses the same thresholds as Q1: below 0 shows Traction, above 0 shows Compression,
            ' and 0 hides the label. For example, "3" gives 3.0 and shows Compression.
            If Chargement.Q2AxialEffort < 0 Then
                L_Q2IndicN.Text = "Traction"
                L_Q2IndicN.Visible = True
            ElseIf Chargement.Q2AxialEffort > 0 Then
                L_Q2IndicN.Text = "Compression"
                L_Q2IndicN.Visible = True
            Else
                L_Q2IndicN.Visible = False
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Checking enables the box; unchecking disables it and zeroes Q2yyDisLoad through
    ''' TB_Q2yyDisLoad_TextChanged.
    ''' </summary>
    Private Sub CB_Q2yyDisLoad_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Q2yyDisLoad.CheckedChanged
        If CB_Q2yyDisLoad.Checked Then
            TB_Q2yyDisLoad.Enabled = True
        Else
            TB_Q2yyDisLoad.Enabled = False
            TB_Q2yyDisLoad.Text = "0"
        End If
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' The reset reaches Chargement.Q2yyPointLoad only through TB_Q2yyPointLoad_TextChanged, which
    ''' also invalidates PB_Q2yy.
    ''' </summary>
    Private Sub CB_Q2yyPointLoad_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Q2yyPointLoad.CheckedChanged
        If CB_Q2yyPointLoad.Checked Then
            TB_Q2yyPointLoad.Enabled = True
        Else
            TB_Q2yyPointLoad.Enabled = False
            TB_Q2yyPointLoad.Text = "0"
        End If
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Both Q2yy end moments share this check box and are zeroed in the order Ml, then Mr.
    ''' </summary>
    Private Sub CB_Q2yyEndMoments_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Q2yyEndMoments.CheckedChanged
        If CB_Q2yyEndMoments.Checked Then
            TB_Q2yyMl.Enabled = True
            TB_Q2yyMr.Enabled = True
        Else
            TB_Q2yyMl.Enabled = False
            TB_Q2yyMr.Enabled = False
            TB_Q2yyMl.Text = "0"
            TB_Q2yyMr.Text = "0"
        End If
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Unchecking writes "0", which TB_Q2zzDisLoad_TextChanged stores in Chargement.Q2zzDisLoad.
    ''' </summary>
    Private Sub CB_Q2zzDisLoad_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Q2zzDisLoad.CheckedChanged
        If CB_Q2zzDisLoad.Checked Then
            TB_Q2zzDisLoad.Enabled = True
        Else
            TB_Q2zzDisLoad.Enabled = False
            TB_Q2zzDisLoad.Text = "0"
        End If
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Unchecking disables TB_Q2zzPointLoad and sets its text to "0"; Onglet_res_mode_brouillard
    ''' then runs.
    ''' </summary>
    Private Sub CB_Q2zzPointLoad_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Q2zzPointLoad.CheckedChanged
        If CB_Q2zzPointLoad.Checked Then
            TB_Q2zzPointLoad.Enabled = True
        Else
            TB_Q2zzPointLoad.Enabled = False
            TB_Q2zzPointLoad.Text = "0"
        End If
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Both Q2zz end moments are disabled and set to "0" together.
    ''' </summary>
    Private Sub CB_Q2zzEndMoments_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Q2zzEndMoments.CheckedChanged
        If CB_Q2zzEndMoments.Checked Then
            TB_Q2zzMl.Enabled = True
            TB_Q2zzMr.Enabled = True
        Else
            TB_Q2zzMl.Enabled = False
            TB_Q2zzMr.Enabled = False
            TB_Q2zzMl.Text = "0"
            TB_Q2zzMr.Text = "0"
        End If
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Draws the Q2yy diagram; the four Q2yy text handlers invalidate it.
    ''' </summary>
    Private Sub PB_Q2yy_Paint(sender As Object, e As PaintEventArgs) Handles PB_Q2yy.Paint
        Diag_moment(PB_Q2yy, TB_L, TB_Q2yyDisLoad, TB_Q2yyPointLoad, TB_Q2yyMl, TB_Q2yyMr, e)
    End Sub

    ''' <summary>
    ''' Stores Q2yyDisLoad. This handler is also reached when CB_Q2yyDisLoad is unchecked.
    ''' </summary>
    Private Sub TB_Q2yyDisLoad_TextChanged(sender As Object, e As EventArgs) Handles TB_Q2yyDisLoad.TextChanged
        Try
            PB_Q2yy.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q2yyDisLoad = Convert.ToDouble(Replace(TB_Q2yyDisLoad.Text, ",", "."))
            Else
                Chargement.Q2yyDisLoad = Convert.ToDouble(Replace(TB_Q2yyDisLoad.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Stores Q2yyPointLoad. A failed parse keeps the previous value, while PB_Q2yy still repaints
    ''' from the raw text.
    ''' </summary>
    Private Sub TB_Q2yyPointLoad_TextChanged(sender As Object, e As EventArgs) Handles TB_Q2yyPointLoad.TextChanged
        Try
            PB_Q2yy.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q2yyPointLoad = Convert.ToDouble(Replace(TB_Q2yyPointLoad.Text, ",", "."))
            Else
                Chargement.Q2yyPointLoad = Convert.ToDouble(Replace(TB_Q2yyPointLoad.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Stores Q2yyMl. When CB_Q2yyEndMoments is unchecked, this handler runs before the Mr reset.
    ''' </summary>
    Private Sub TB_Q2yyMl_TextChanged(sender As Object, e As EventArgs) Handles TB_Q2yyMl.TextChanged
        Try
            PB_Q2yy.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q2yyMl = Convert.ToDouble(Replace(TB_Q2yyMl.Text, ",", "."))
            Else
                Chargement.Q2yyMl = Convert.ToDouble(Replace(TB_Q2yyMl.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Stores Q2yyMr, the second of the pair zeroed by CB_Q2yyEndMoments.
    ''' </summary>
    Private Sub TB_Q2yyMr_TextChanged(sender As Object, e As EventArgs) Handles TB_Q2yyMr.TextChanged
        Try
            PB_Q2yy.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q2yyMr = Convert.ToDouble(Replace(TB_Q2yyMr.Text, ",", "."))
            Else
                Chargement.Q2yyMr = Convert.ToDouble(Replace(TB_Q2yyMr.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        Onglet_res_mode_brouillard()
    End Sub

    ''' <summary>
    ''' Reads the Q2zz text boxes directly, so the diagram shows their current text whether or not
    ''' Chargement received a value.
    ''' </summary>
    Private Sub PB_Q2zz_Paint(sender As Object, e As PaintEventArgs) Handles PB_Q2zz.Paint
        Diag_moment(PB_Q2zz, TB_L, TB_Q2zzDisLoad, TB_Q2zzPointLoad, TB_Q2zzMl, TB_Q2zzMr, e)
    End Sub

    ''' <summary>
    ''' Stores Q2zzDisLoad and invalidates PB_Q2zz. This handler is also reached when CB_Q2zzDisLoad
    ''' is unchecked.
    ''' </summary>
    Private Sub TB_Q2zzDisLoad_TextChanged(sender As Object, e As EventArgs) Handles TB_Q2zzDisLoad.TextChanged
        Try
            PB_Q2zz.Invalidate()
            If MyConst.SEPARATEURDECIMAL = "." Then
                Chargement.Q2zzDisLoad = Convert.ToDouble(Replace(TB_Q2zzDisLoad.Text, ",", "."))
            Else
                Chargement.Q2zzDisLoad = Convert.ToDouble(Replace(TB_Q2zzDisLoad.Text, ".", ","))
            End If
        Catch ex As Exception
        End Try
        ' As in every other text handler, this call follows the Try, so it runs whether or not the
        ' value was stored.
        Onglet_res_mode_brouillard()
    End Sub

#End Region

#End Region

End Class
