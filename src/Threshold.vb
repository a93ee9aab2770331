''' <summary>
''' A dialog that edits lower and upper bounds for sigzz, sigxz, sigyz and epszz, plus an
''' inside/outside mode, all held in shared variables outside this form, and then hides or shows
''' markers on the main form's chart to match. On load it copies the shared values into its text
''' boxes, showing "None" for a bound equal to the sentinel -1.0E+15 (lower) or 1.0E+15 (upper).
''' Apply and OK check every box before writing anything back, so a rejected entry leaves all shared
''' bounds unchanged. After writing, the sigzz and epszz series get each point's marker size set
''' from the new bounds when their toggles are on, with the extreme points kept at size 12. The main
''' form stays disabled while the dialog is open and is re-enabled by the closing handler, which OK
''' reaches through Me.Close.
''' </summary>
Public Class Threshold

    ''' <summary>
    ''' The form sits 17% of its own width to the left of the toolbox's top left corner and 5% of
    ''' its own height below it; for a 400 by 300 form with the toolbox at screen (1000, 200), that
    ''' gives (932, 215). MAD_Propz stays disabled until Threshold_FormClosed runs, so this form
    ''' must be closed before the main form accepts input again.
    ''' </summary>
    Private Sub Threshold_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Handles Loading of the form.  The form places itself relative to the
        'top left corner of the toolbox.

        Dim form_location As Drawing.Point = MAD_Propz.Toolbox.PointToScreen(New Drawing.Point(0, 0))  'The location on the screen
        'of the toolbox, in screen (not form) coordinates
        form_location.X = CInt(form_location.X - (0.17 * Me.Width))  'Offset the form from the toolbox corner
        ' CInt rounds to the nearest integer with halves going to the even neighbour, so a
        ' 310-pixel-high form with the toolbox at Y 200 lands at 216 (215.5 rounds to 216).
        form_location.Y = CInt(form_location.Y + (0.05 * Me.Height))
        Me.Location = form_location             'Move the current form (instance of it being loaded)
        MAD_Propz.Enabled = False               'Disable the main form
        ' Both windows are made topmost so the dialog stays above the disabled main form and above
        ' other applications.
        MAD_Propz.TopMost = True                'Move instances of this form to the top of all other
        Me.TopMost = True                       'open, running applications

        ' Equality with a sentinel means no bound, so a stored lower bound of exactly -1.0E+15 or
        ' upper bound of exactly 1.0E+15 shows as "None", even if the user typed that number. The
        ' same pattern repeats for each of the eight bounds.
        If thresh_min_sigzz = -1.0E+15 Then
            lwr_thresh_sigzz.Text = "None"
        Else
            ' The round-trip format shows every digit, so applying again without editing
            ' stores the same value.
            lwr_thresh_sigzz.Text = thresh_min_sigzz.ToString("R")
        End If
        If thresh_max_sigzz = 1.0E+15 Then
            upr_thresh_sigzz.Text = "None"
        Else
            upr_thresh_sigzz.Text = thresh_max_sigzz.ToString("R")
        End If
        If thresh_min_sigxz = -1.0E+15 Then
            lwr_thresh_sigxz.Text = "None"
        Else
            lwr_thresh_sigxz.Text = thresh_min_sigxz.ToString("R")
        End If
        If thresh_max_sigxz = 1.0E+15 Then
            upr_thresh_sigxz.Text = "None"
        Else
            upr_thresh_sigxz.Text = thresh_max_sigxz.ToString("R")
        End If
        If thresh_min_sigyz = -1.0E+15 Then
            lwr_thresh_sigyz.Text = "None"
        Else
            lwr_thresh_sigyz.Text = thresh_min_sigyz.ToString("R")
        End If
        If thresh_max_sigyz = 1.0E+15 Then
            upr_thresh_sigyz.Text = "None"
        Else
            upr_thresh_sigyz.Text = thresh_max_sigyz.ToString("R")
        End If
        If thresh_min_epszz = -1.0E+15 Then
            lwr_thresh_epszz.Text = "None"
        Else
            lwr_thresh_epszz.Text = thresh_min_epszz.ToString("R")
        End If
        If thresh_max_epszz = 1.0E+15 Then
            upr_thresh_epszz.Text = "None"
        Else
            upr_thresh_epszz.Text = thresh_max_epszz.ToString("R")
        End If

        ' The mode text is restored as stored; an empty thresholdtype leaves the selector blank,
        ' and apply and OK then refuse to proceed until a mode is chosen.
        threshold_type.Text = thresholdtype

    End Sub

    ''' <summary>
    ''' This also runs when threshold_ok_Click calls Me.Close, not only for the close box, so OK
    ''' re-enables the main form as well.
    ''' </summary>
    Private Sub Threshold_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        'If user clicks on the x to close this form, this event re-enables the main form

        MAD_Propz.Enabled = True

    End Sub

    ''' <summary>
    ''' Every check runs before any shared variable is assigned; Exit Sub on the first failure
    ''' leaves the previous bounds and thresholdtype in place and the form open.
    ''' </summary>
    Private Sub apply_threshold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles apply_threshold.Click
        'Performs the operation of applying the values in the text fields

        Dim pointnumber As Integer

        ' A box passes only if it holds exactly "None" or text that IsNumeric accepts; an empty
        ' box fails both tests and is rejected.
        If (lwr_thresh_sigzz.Text <> "None" And Not IsNumeric(lwr_thresh_sigzz.Text)) Then
            MsgBox("Please only enter a value or 'None' for the lower sigzz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (upr_thresh_sigzz.Text <> "None" And Not IsNumeric(upr_thresh_sigzz.Text)) Then
            MsgBox("Please only enter a value or 'None' for the upper sigzz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The order check runs only when both boxes are numeric, so "None" on either side never
        ' triggers it. Equal values such as lower 5 and upper 5 are rejected, because the band
        ' test below is strict at both ends and would admit no point.
        If (IsNumeric(lwr_thresh_sigzz.Text) AndAlso IsNumeric(upr_thresh_sigzz.Text) AndAlso CDbl(upr_thresh_sigzz.Text) <= CDbl(lwr_thresh_sigzz.Text)) Then
            MsgBox("Upper sigzz threshold must be greater than lower sigzz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (lwr_thresh_sigxz.Text <> "None" And Not IsNumeric(lwr_thresh_sigxz.Text)) Then
            MsgBox("Please only enter a value or 'None' for the lower sigxz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (upr_thresh_sigxz.Text <> "None" And Not IsNumeric(upr_thresh_sigxz.Text)) Then
            MsgBox("Please only enter a value or 'None' for the upper sigxz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (IsNumeric(lwr_thresh_sigxz.Text) AndAlso IsNumeric(upr_thresh_sigxz.Text) AndAlso CDbl(upr_thresh_sigxz.Text) <= CDbl(lwr_thresh_sigxz.Text)) Then
            MsgBox("Upper sigxz threshold must be greater than lower sigxz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (lwr_thresh_sigyz.Text <> "None" And Not IsNumeric(lwr_thresh_sigyz.Text)) Then
            MsgBox("Please only enter a value or 'None' for the lower sigyz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (upr_thresh_sigyz.Text <> "None" And Not IsNumeric(upr_thresh_sigyz.Text)) Then
            MsgBox("Please only enter a value or 'None' for the upper sigyz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (IsNumeric(lwr_thresh_sigyz.Text) AndAlso IsNumeric(upr_thresh_sigyz.Text) AndAlso CDbl(upr_thresh_sigyz.Text) <= CDbl(lwr_thresh_sigyz.Text)) Then
            MsgBox("Upper sigyz threshold must be greater than lower sigyz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (lwr_thresh_epszz.Text <> "None" And Not IsNumeric(lwr_thresh_epszz.Text)) Then
            MsgBox("Please only enter a value or 'None' for the lower epszz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (upr_thresh_epszz.Text <> "None" And Not IsNumeric(upr_thresh_epszz.Text)) Then
            MsgBox("Please only enter a value or 'None' for the upper epszz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (IsNumeric(lwr_thresh_epszz.Text) AndAlso IsNumeric(upr_thresh_epszz.Text) AndAlso CDbl(upr_thresh_epszz.Text) <= CDbl(lwr_thresh_epszz.Text)) Then
            MsgBox("Upper epszz threshold must be greater than lower epszz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Only emptiness is checked; any other non-empty text besides "inside" is stored and later
        ' behaves as the outside mode in the marker loops.
        If (threshold_type.Text = "") Then
            MsgBox("Please choose a type of threshold (inside/outside).", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' thresholdtype is written before the bounds, but only after every check has passed.
        thresholdtype = threshold_type.Text

        'Set the global variables to the values in the textboxes

        If (lwr_thresh_sigzz.Text = "None") Then
            ' "None" maps to the sentinel, which the load handler and the marker loops recognise
            ' by exact equality; a typed number goes through CDbl, which IsNumeric has already
            ' vetted.
            thresh_min_sigzz = -1.0E+15
        Else
            thresh_min_sigzz = CDbl(lwr_thresh_sigzz.Text)
        End If

        If (upr_thresh_sigzz.Text = "None") Then
            thresh_max_sigzz = 1.0E+15
        Else
            thresh_max_sigzz = CDbl(upr_thresh_sigzz.Text)
        End If

        If (lwr_thresh_sigxz.Text = "None") Then
            thresh_min_sigxz = -1.0E+15
        Else
            thresh_min_sigxz = CDbl(lwr_thresh_sigxz.Text)
        End If

        If (upr_thresh_sigxz.Text = "None") Then
            thresh_max_sigxz = 1.0E+15
        Else
            thresh_max_sigxz = CDbl(upr_thresh_sigxz.Text)
        End If

        If (lwr_thresh_sigyz.Text = "None") Then
            thresh_min_sigyz = -1.0E+15
        Else
            thresh_min_sigyz = CDbl(lwr_thresh_sigyz.Text)
        End If

        If (upr_thresh_sigyz.Text = "None") Then
            thresh_max_sigyz = 1.0E+15
        Else
            thresh_max_sigyz = CDbl(upr_thresh_sigyz.Text)
        End If

        If (lwr_thresh_epszz.Text = "None") Then
            thresh_min_epszz = -1.0E+15
        Else
            thresh_min_epszz = CDbl(lwr_thresh_epszz.Text)
        End If

        If (upr_thresh_epszz.Text = "None") Then
            thresh_max_epszz = 1.0E+15
        Else
            thresh_max_epszz = CDbl(upr_thresh_epszz.Text)
        End If

        'Change the marker size
        If (sigzz_toggle = True) Then
            ' Only the sigzz and epszz series are resized here, each only when its toggle is on;
            ' the sigxz and sigyz bounds are stored but not applied to any series in this handler.
            ' The loop walks indices 0 to point_index - 1, so a count of zero resizes nothing.
            For pointnumber = 0 To point_index - 1
                ' When both bounds are sentinels, every point gets the normal small size whatever
                ' the mode. A one-sided bound still goes through the band test, where the sentinel
                ' side admits any value strictly between the two sentinels.
                If (thresh_min_sigzz = -1.0E+15 And thresh_max_sigzz = 1.0E+15) Then
                    MAD_Propz.Chart.Series("sigzz").Points(pointnumber).MarkerSize = small_contour_marker_size
                ElseIf (sigzz(pointnumber) > thresh_min_sigzz And sigzz(pointnumber) < thresh_max_sigzz) Then
                    ' The band is open at both ends: with lower 10 and upper None, a sigzz of 20
                    ' is inside while 10 itself is outside. In "inside" mode 20 keeps
                    ' small_contour_marker_size and 10 goes to size 0; any other mode does the
                    ' reverse.
                    If (thresholdtype = _
                    "inside") Then
                        MAD_Propz.Chart.Series("sigzz").Points(pointnumber).MarkerSize = small_contour_marker_size
                    Else
                        ' Size 0 hides the marker without removing the point, so indices keep
                        ' matching the sigzz array and remove_threshold_Click can bring it back.
                        MAD_Propz.Chart.Series("sigzz").Points(pointnumber).MarkerSize = 0
                    End If
                Else
                    If (thresholdtype = _
                    "inside") Then
                        MAD_Propz.Chart.Series("sigzz").Points(pointnumber).MarkerSize = 0
                    Else
                        MAD_Propz.Chart.Series("sigzz").Points(pointnumber).MarkerSize = small_contour_marker_size
                    End If
                End If

                ' This runs on every iteration, so the extreme points are set back to 12 straight
                ' after any pass that resized them; when the loop ends both are 12 whatever the
                ' bounds, unless max_min_hidden is True.
                If (max_min_hidden = False) Then
                    MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).MarkerSize = 12
                    MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).MarkerSize = 12
                End If

            Next
        End If

        ' Same band logic as for sigzz, using the epszz array, series and bounds, and the epszz
        ' extreme indices.
        If (epszz_toggle = True) Then
            For pointnumber = 0 To point_index - 1
                If (thresh_min_epszz = -1.0E+15 And thresh_max_epszz = 1.0E+15) Then
                    MAD_Propz.Chart.Series("epszz").Points(pointnumber).MarkerSize = small_contour_marker_size
                ElseIf (epszz(pointnumber) > thresh_min_epszz And epszz(pointnumber) < thresh_max_epszz) Then
                    If (thresholdtype = _
                     "inside") Then
                        MAD_Propz.Chart.Series("epszz").Points(pointnumber).MarkerSize = small_contour_marker_size
                    Else
                        MAD_Propz.Chart.Series("epszz").Points(pointnumber).MarkerSize = 0
                    End If
                Else
                    If (thresholdtype = _
                    "inside") Then
                        MAD_Propz.Chart.Series("epszz").Points(pointnumber).MarkerSize = 0
                    Else
                        MAD_Propz.Chart.Series("epszz").Points(pointnumber).MarkerSize = small_contour_marker_size
                    End If
                End If

                If (max_min_hidden = False) Then
                    MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).MarkerSize = 12
                    MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).MarkerSize = 12
                End If

            Next
        End If

    End Sub

    ''' <summary>
    ''' Clears every bound to its sentinel and every box to "None" without checking input or closing
    ''' the form, and leaves thresholdtype untouched; markers are restored only for series whose
    ''' toggle is on.
    ''' </summary>
    Private Sub remove_threshold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles remove_threshold.Click
        Dim pointnumber As Integer

        ' These are the same literals the load handler and the marker loops compare against by
        ' exact equality, so they must match them.
        thresh_min_sigzz = -1.0E+15
        thresh_max_sigzz = 1.0E+15
        thresh_min_sigxz = -1.0E+15
        thresh_max_sigxz = 1.0E+15
        thresh_min_sigyz = -1.0E+15
        thresh_max_sigyz = 1.0E+15
        thresh_min_epszz = -1.0E+15
        thresh_max_epszz = 1.0E+15

        ' Writing "None" keeps the boxes in step with the sentinels, so a later apply or OK reads
        ' no bound instead of the old numbers.
        lwr_thresh_sigzz.Text = "None"
        upr_thresh_sigzz.Text = "None"
        lwr_thresh_sigxz.Text = "None"
        upr_thresh_sigxz.Text = "None"
        lwr_thresh_sigyz.Text = "None"
        upr_thresh_sigyz.Text = "None"
        lwr_thresh_epszz.Text = "None"
        upr_thresh_epszz.Text = "None"

        ' Every point returns to the normal small size, which undoes any size 0 set by an earlier
        ' inside or outside pass.
        If (sigzz_toggle = True) Then
            For pointnumber = 0 To point_index - 1
                MAD_Propz.Chart.Series("sigzz").Points(pointnumber).MarkerSize = small_contour_marker_size
            Next
            ' Unlike the apply loop, the extreme-point resize sits after the loop, so it runs
            ' once, even when point_index is zero.
            If (max_min_hidden = False) Then
                MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).MarkerSize = 12
                MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).MarkerSize = 12
            End If
        End If


        ' Same restore as for sigzz, using the epszz series and its extreme indices.
        If (epszz_toggle = True) Then
            For pointnumber = 0 To point_index - 1
                MAD_Propz.Chart.Series("epszz").Points(pointnumber).MarkerSize = small_contour_marker_size
            Next
            If (max_min_hidden = False) Then
                MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).MarkerSize = 12
                MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).MarkerSize = 12
            End If
        End If

    End Sub

    ''' <summary>
    ''' Performs the same checks, storing and resizing as apply_threshold_Click, then closes the
    ''' dialog; a change to one handler needs the same change in the other to keep the two buttons
    ''' consistent.
    ''' </summary>
    Private Sub threshold_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles threshold_ok.Click

        Dim pointnumber As Integer

        ' As in apply, any failed check exits before anything is stored and leaves the dialog open
        ' so the user can correct the box.
        If (lwr_thresh_sigzz.Text <> "None" And Not IsNumeric(lwr_thresh_sigzz.Text)) Then
            MsgBox("Please only enter a value or 'None' for the lower sigzz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (upr_thresh_sigzz.Text <> "None" And Not IsNumeric(upr_thresh_sigzz.Text)) Then
            MsgBox("Please only enter a value or 'None' for the upper sigzz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (IsNumeric(lwr_thresh_sigzz.Text) AndAlso IsNumeric(upr_thresh_sigzz.Text) AndAlso CDbl(upr_thresh_sigzz.Text) <= CDbl(lwr_thresh_sigzz.Text)) Then
            MsgBox("Upper sigzz threshold must be greater than lower sigzz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (lwr_thresh_sigxz.Text <> "None" And Not IsNumeric(lwr_thresh_sigxz.Text)) Then
            MsgBox("Please only enter a value or 'None' for the lower sigxz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (upr_thresh_sigxz.Text <> "None" And Not IsNumeric(upr_thresh_sigxz.Text)) Then
            MsgBox("Please only enter a value or 'None' for the upper sigxz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (IsNumeric(lwr_thresh_sigxz.Text) AndAlso IsNumeric(upr_thresh_sigxz.Text) AndAlso CDbl(upr_thresh_sigxz.Text) <= CDbl(lwr_thresh_sigxz.Text)) Then
            MsgBox("Upper sigxz threshold must be greater than lower sigxz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (lwr_thresh_sigyz.Text <> "None" And Not IsNumeric(lwr_thresh_sigyz.Text)) Then
            MsgBox("Please only enter a value or 'None' for the lower sigyz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (upr_thresh_sigyz.Text <> "None" And Not IsNumeric(upr_thresh_sigyz.Text)) Then
            MsgBox("Please only enter a value or 'None' for the upper sigyz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (IsNumeric(lwr_thresh_sigyz.Text) AndAlso IsNumeric(upr_thresh_sigyz.Text) AndAlso CDbl(upr_thresh_sigyz.Text) <= CDbl(lwr_thresh_sigyz.Text)) Then
            MsgBox("Upper sigyz threshold must be greater than lower sigyz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (lwr_thresh_epszz.Text <> "None" And Not IsNumeric(lwr_thresh_epszz.Text)) Then
            MsgBox("Please only enter a value or 'None' for the lower epszz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (upr_thresh_epszz.Text <> "None" And Not IsNumeric(upr_thresh_epszz.Text)) Then
            MsgBox("Please only enter a value or 'None' for the upper epszz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (IsNumeric(lwr_thresh_epszz.Text) AndAlso IsNumeric(upr_thresh_epszz.Text) AndAlso CDbl(upr_thresh_epszz.Text) <= CDbl(lwr_thresh_epszz.Text)) Then
            MsgBox("Upper epszz threshold must be greater than lower epszz threshold.", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' An empty mode blocks OK as it blocks apply; the earlier checks have already run, so the
        ' bounds are valid by this point.
        If (threshold_type.Text = "") Then
            MsgBox("Please choose a type of threshold (inside/outside).", _
            MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        thresholdtype = threshold_type.Text

        'Set the global variables to the values in the textboxes

        If (lwr_thresh_sigzz.Text = "None") Then
            ' Same conversion as in apply: "None" becomes the sentinel, anything else goes through
            ' CDbl.
            thresh_min_sigzz = -1.0E+15
        Else
            thresh_min_sigzz = CDbl(lwr_thresh_sigzz.Text)
        End If

        If (upr_thresh_sigzz.Text = "None") Then
            thresh_max_sigzz = 1.0E+15
        Else
            thresh_max_sigzz = CDbl(upr_thresh_sigzz.Text)
        End If

        If (lwr_thresh_sigxz.Text = "None") Then
            thresh_min_sigxz = -1.0E+15
        Else
            thresh_min_sigxz = CDbl(lwr_thresh_sigxz.Text)
        End If

        If (upr_thresh_sigxz.Text = "None") Then
            thresh_max_sigxz = 1.0E+15
        Else
            thresh_max_sigxz = CDbl(upr_thresh_sigxz.Text)
        End If

        If (lwr_thresh_sigyz.Text = "None") Then
            thresh_min_sigyz = -1.0E+15
        Else
            thresh_min_sigyz = CDbl(lwr_thresh_sigyz.Text)
        End If

        If (upr_thresh_sigyz.Text = "None") Then
            thresh_max_sigyz = 1.0E+15
        Else
            thresh_max_sigyz = CDbl(upr_thresh_sigyz.Text)
        End If

        If (lwr_thresh_epszz.Text = "None") Then
            thresh_min_epszz = -1.0E+15
        Else
            thresh_min_epszz = CDbl(lwr_thresh_epszz.Text)
        End If

        If (upr_thresh_epszz.Text = "None") Then
            thresh_max_epszz = 1.0E+15
        Else
            thresh_max_epszz = CDbl(upr_thresh_epszz.Text)
        End If

        'Change the marker size
        If (sigzz_toggle = True) Then
            ' Same open-band test and inside/outside choice as in apply; with lower None and upper
            ' 0 in "outside" mode, a sigzz of -3 is hidden and 0 stays visible.
            For pointnumber = 0 To point_index - 1
                If (thresh_min_sigzz = -1.0E+15 And thresh_max_sigzz = 1.0E+15) Then
                    MAD_Propz.Chart.Series("sigzz").Points(pointnumber).MarkerSize = small_contour_marker_size
                ElseIf (sigzz(pointnumber) > thresh_min_sigzz And sigzz(pointnumber) < thresh_max_sigzz) Then
                    If (thresholdtype = _
                    "inside") Then
                        MAD_Propz.Chart.Series("sigzz").Points(pointnumber).MarkerSize = small_contour_marker_size
                    Else
                        MAD_Propz.Chart.Series("sigzz").Points(pointnumber).MarkerSize = 0
                    End If
                Else
                    If (thresholdtype = _
                    "inside") Then
                        MAD_Propz.Chart.Series("sigzz").Points(pointnumber).MarkerSize = 0
                    Else
                        MAD_Propz.Chart.Series("sigzz").Points(pointnumber).MarkerSize = small_contour_marker_size
                    End If
                End If

                ' Repeated each iteration, so the sigzz extremes end at 12 whenever max_min_hidden
                ' is False.
                If (max_min_hidden = False) Then
                    MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).MarkerSize = 12
                    MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).MarkerSize = 12
                End If

            Next
        End If

        ' The epszz pass mirrors the sigzz pass, with its own bounds and extreme indices.
        If (epszz_toggle = True) Then
            For pointnumber = 0 To point_index - 1
                If (thresh_min_epszz = -1.0E+15 And thresh_max_epszz = 1.0E+15) Then
                    MAD_Propz.Chart.Series("epszz").Points(pointnumber).MarkerSize = small_contour_marker_size
                ElseIf (epszz(pointnumber) > thresh_min_epszz And epszz(pointnumber) < thresh_max_epszz) Then
                    If (thresholdtype = _
                     "inside") Then
                        MAD_Propz.Chart.Series("epszz").Points(pointnumber).MarkerSize = small_contour_marker_size
                    Else
                        MAD_Propz.Chart.Series("epszz").Points(pointnumber).MarkerSize = 0
                    End If
                Else
                    If (thresholdtype = _
                    "inside") Then
                        MAD_Propz.Chart.Series("epszz").Points(pointnumber).MarkerSize = 0
                    Else
                        MAD_Propz.Chart.Series("epszz").Points(pointnumber).MarkerSize = small_contour_marker_size
                    End If
                End If

                If (max_min_hidden = False) Then
                    MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).MarkerSize = 12
                    MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).MarkerSize = 12
                End If

            Next
        End If

        ' Closing raises FormClosed, whose handler re-enables MAD_Propz; this line is reached only
        ' after every check has passed and all bounds are stored.
        Me.Close()
    End Sub
End Class
