Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing
Imports System.Object

Partial Public Class MAD_Propz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the shape's right-click menu. Every action except Delete and Edit opens a separate
    ''' form with the shape preselected.
    ''' </summary>
    Private Sub menuChoice(ByVal sender As Object, ByVal e As System.EventArgs)   'THIS SUB CONTROLS WHAT OCCURS WHEN A MENU OPTION IS SELECTED FROM THE RIGHT-CLICK MENU OF THE SHAPE.
        Dim selectedmenuitem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim menu_option As String
        Dim shape_name As String
        Dim decision As DialogResult
        Dim shape_index As Integer

        menu_option = selectedmenuitem.Name                    'SETS THE MENU_OPTION VARIABLE AS THE MENU ITEM SELECTED
        ' rightmenu_shape_name is read once here, and every branch acts on this copy.
        shape_name = rightmenu_shape_name                      'SETS SHAPE_NAME AS THE SHAPE UNDER THE MOUSE POINTER WHEN DOUBLECLICKED

        ' Branches on the item's Text, not its Name, so changing a menu caption changes which
        ' branch runs.
        Select Case selectedmenuitem.Text
            Case "Delete"
                decision = MessageBox.Show("Are you sure you wish to delete shape '" & shape_name & "' from the section?", _
                    "Confirm Deletion", MessageBoxButtons.YesNo)
                ' Loads are cleared before the shape is removed, and only on Yes. No leaves both
                ' loads and shapes as they were.
                If decision = Windows.Forms.DialogResult.Yes Then
                    Call clear_all_loads()
                    Call delete_shape(shape_name)               'IF THE USER CONFIIRMS THEY WANT TO DELETE THE SHAPE, RUNS THE DELETE SHAPE PROCEDURE
                End If
            Case "Edit"
                Call edit_shape(shape_name)
            Case "Copy"
                Modify_Shapes.Show()
                ' The form is shown before its tab and shape list are set. The tab is looked up by
                ' key, so the tab names must match these strings.
                Modify_Shapes.Modify_Tab.SelectedTab = Modify_Shapes.Modify_Tab.TabPages("Copy_Tab")
                Modify_Shapes.Copy_Shape_List.Text = shape_name
            Case "Translate"
                Modify_Shapes.Show()
                Modify_Shapes.Modify_Tab.SelectedTab = Modify_Shapes.Modify_Tab.TabPages("Translate_Tab")
                Modify_Shapes.Translate_Shape_List.Text = shape_name
            Case "Rotate"
                Modify_Shapes.Show()
                Modify_Shapes.Modify_Tab.SelectedTab = Modify_Shapes.Modify_Tab.TabPages("Rotate_Tab")
                Modify_Shapes.Rotate_Shape_List.Text = shape_name
            Case "Flip"
                Modify_Shapes.Show()
                Modify_Shapes.Modify_Tab.SelectedTab = Modify_Shapes.Modify_Tab.TabPages("Flip_Tab")
                Modify_Shapes.Flip_Shape_List.Text = shape_name
            Case "Show Propz"
                Shape_Propz.Show()
                Shape_Propz.Shape_List.Text = shape_name
                For shape_index = 1 To num_shapes
                    ' Shapes are numbered from 1. Every name match writes the same controls, so
                    ' with duplicate names the last matching shape wins. With no match the
                    ' displayed values are left as they were.
                    If shape_names(shape_index) = Shape_Propz.Shape_List.Text Then
                        ' "0.000e+0" gives four significant digits in scientific form, for example
                        ' 12345 shows as 1.235e+4.
                        Shape_Propz.Shape_Propz_Row_2.Controls("Area_value").Text = Format(sect_props(shape_index, 1), "0.000e+0")
                        Shape_Propz.Shape_Propz_Row_2.Controls("xbar_value").Text = Format(sect_props(shape_index, 2), "0.000e+0")
                        Shape_Propz.Shape_Propz_Row_2.Controls("ybar_value").Text = Format(sect_props(shape_index, 3), "0.000e+0")
                        Shape_Propz.Shape_Propz_Row_2.Controls("Eavg_value").Text = Format(sect_props(shape_index, 0), "0.000e+0")
                        ' Column 0 holds the average modulus, so dividing an EI column by it gives
                        ' the plain second moment. Columns 10, 11 and 12 hold EIx, EIy and EIxy.
                        Shape_Propz.Shape_Propz_Row_2.Controls("Ixavg_value").Text = Format(sect_props(shape_index, 10) / sect_props(shape_index, 0), "0.000e+0")
                        Shape_Propz.Shape_Propz_Row_2.Controls("Iyavg_value").Text = Format(sect_props(shape_index, 11) / sect_props(shape_index, 0), "0.000e+0")
                        Shape_Propz.Shape_Propz_Row_2.Controls("Ixyavg_value").Text = Format(sect_props(shape_index, 12) / sect_props(shape_index, 0), "0.000e+0")
                        Shape_Propz.Shape_Propz_Row_2.Controls("EA_value").Text = Format(sect_props(shape_index, 4), "0.000e+0")
                        Shape_Propz.Shape_Propz_Row_2.Controls("EIx_value").Text = Format(sect_props(shape_index, 10), "0.000e+0")
                        Shape_Propz.Shape_Propz_Row_2.Controls("EIy_value").Text = Format(sect_props(shape_index, 11), "0.000e+0")
                        Shape_Propz.Shape_Propz_Row_2.Controls("EIxy_value").Text = Format(sect_props(shape_index, 12), "0.000e+0")
                        Shape_Propz.Shape_Propz_Row_2.Controls("EImax_value").Text = Format(sect_props(shape_index, 13), "0.000e+0")
                        Shape_Propz.Shape_Propz_Row_2.Controls("EImin_value").Text = Format(sect_props(shape_index, 14), "0.000e+0")
                        Shape_Propz.Shape_Propz_Row_2.Controls("theta_value").Text = Format(sect_props(shape_index, 15), "0.000e+0")
                        Shape_Propz.Shape_Propz_Row_2.Controls("Rgx_value").Text = Format(Math.Sqrt((sect_props(shape_index, 10) / sect_props(shape_index, 0)) / sect_props(shape_index, 1)), "0.000e+0")
                        Shape_Propz.Shape_Propz_Row_2.Controls("Rgy_value").Text = Format(Math.Sqrt((sect_props(shape_index, 11) / sect_props(shape_index, 0)) / sect_props(shape_index, 1)), "0.000e+0")
                    End If
                Next
            Case "Export"
                Export_Shapes.Show()
                Export_Shapes.Shape_List.Text = shape_name

        End Select

    End Sub

    ''' <summary>
    ''' Plots sigma zz contours, or removes them if already shown. Each point's colour is an HTML
    ''' colour string from sigzz_colors or sigzz_colors_alt, chosen by sigzz_red_to_blue.
    ''' </summary>
    Private Sub Sigma_zz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sigma_zz.Click  'THIS SUB PLOTS SIGMA_ZZ STRESSES
        Chart.Focus()                                                                                        'MOVES FOCUS ON PLOT

        ' The main form counts as one, so any other open window, such as Modify_Shapes or
        ' Range_Toggles, makes the click do nothing.
        If My.Application.OpenForms.Count < 2 Then                                                           'ENSURES NO OTHER FORMS ARE OPEN
            If num_shapes = 0 Then                                                                           'ENSURES AT LEAST ONE SHAPE HAS BEEN DEFINED
                MsgBox("Please add a shape to the section first.", MsgBoxStyle.Exclamation)
            ElseIf Loads_row2.Controls("Vx_value").Text = "" Then                                            'ENSURES LOADS FOR THIS SECTION ARE APPLIED ALREADY
                MsgBox("Please apply loads to the section first.", MsgBoxStyle.Exclamation)
            ElseIf sigzz_toggle = True Then                                                                  'ENSURES THIS STRESS TYPE IS NOT ALREADY SHOWN
                Plot_Label.Hide()
                ' Refresh repaints the form at once so the label is gone before the points are
                ' cleared.
                Refresh()
                Chart.Series("sigzz").Points.Clear()                                                         'HIDES LABEL AND CLEARS POINTS
                hide_range()                                                                                 'HIDES RANGE TOGGLE BUTTONS AND PANELS
                ' max_min_hidden must follow every show_max_min and hide_max_min call, because
                ' Max_Min_Click decides what to do from this flag alone.
                max_min_hidden = True
                sigzz_toggle = False                                                                         'SETS TOGGLES
                colored_shape_lines()                                                                        'BACK TO SHAPE LINES, NOT BLACK
                If fill_toggle = True Then
                    Call fill_shapes()                                                                       'FILLS IN SHAPES IF THE FILL_TOGGLE IS ON
                End If

            Else                                                                                             'IF THE ABOVE IS NOT THE CASE ANF STRESSES ARE NOT YET SHOWN, THEN RUN THE FOLLOWING

                Call thin_black_shape_lines()                                                                'ENSURES SHAPE LINES ARE THIN AND BLACK

                Call clear_fill()                                                                            'CLEARS FILL

                ' Only one contour series is on the chart at a time, so the strain points are
                ' removed before the stress points go in.
                Chart.Series("epszz").Points.Clear()

                ' Points(temp) addresses the point just added only because this series is empty on
                ' entry. The toggle-off branch and the strain plot both clear it.
                For temp = 0 To point_index - 1                                                              'FOR ALL POINTS
                    Chart.Series("sigzz").Points.AddXY(sigzz_xcoord(temp), sigzz_ycoord(temp))               'INPUT XCOORDS AND YCCORDS FOR EACH POINT
                    If sigzz_red_to_blue = True Then
                        Chart.Series("sigzz").Points(temp).MarkerColor = ColorTranslator.FromHtml(sigzz_colors(temp))
                    Else
                        Chart.Series("sigzz").Points(temp).MarkerColor = ColorTranslator.FromHtml(sigzz_colors_alt(temp))
                    End If                                                                                   'ASSIGNS EACH POINT A MARKERCOLOR BASED ON THE SIGMA_ZZ STRESSES

                    ' Plus and minus 1e15 are the values meaning no threshold is set. The test is
                    ' exact equality, so any other limit, however large, switches filtering on.
                    If thresh_min_sigzz = -1000000000000000.0# And thresh_max_sigzz = 1000000000000000.0# Then
                        Chart.Series("sigzz").Points(temp).MarkerSize = small_contour_marker_size            'IF NO THRESHOLD HAS BEEN SET, THEN EVERY POINT WILL BE DISPLAYED
                    Else
                        ' Both limits are strict, so a stress exactly equal to a limit counts as
                        ' outside the band. It is hidden under 'inside' and shown under 'outside'.
                        If sigzz(temp) > thresh_min_sigzz And sigzz(temp) < thresh_max_sigzz Then            'IF THE POINT IS BETWEEN THE THRESHOLD LIMITS
                            ' Any thresholdtype other than "inside" is treated as 'outside'.
                            If thresholdtype = "inside" Then
                                Chart.Series("sigzz").Points(temp).MarkerSize = small_contour_marker_size        'IF THE THRESHOLD TYPE IS 'INSIDE', THEN THIS POINT WILL BE DISPLAYED
                            Else
                                Chart.Series("sigzz").Points(temp).MarkerSize = 0                                'IF THE THRESHOLD TYPE IS 'OUTSIDE', THEN THIS POINT WILL NOT BE DISPLAYED
                            End If
                        Else                                                                                 'IF THE POINT IS NOT BETWEEN THE THERSHOLD LIMITS
                            If thresholdtype = "inside" Then
                                Chart.Series("sigzz").Points(temp).MarkerSize = 0                                'IF THE THRESHOLD TYPE IS 'INSIDE', THEN THIS POINT WILL NOT BE DISPLAYED
                            Else
                                Chart.Series("sigzz").Points(temp).MarkerSize = small_contour_marker_size        'IF THE THRESHOLD TYPE IS 'OUTSIDE', THEN THIS POINT WILL BE DISPLAYED
                            End If
                        End If
                    End If

                Next
                sigzz_toggle = True                                                                          'TURNS SIGMA_ZZ TOGGLE TO TRUE
                ' The two plot toggles are kept mutually exclusive. range_toggle_Click and
                ' Max_Min_Click read them to decide whether a plot is up.
                epszz_toggle = False
                ' Any units_toggle value other than "metric" labels the plot in ksi.
                If units_toggle = "metric" Then
                    Plot_Label.Text = "Sigma zz Stresses (MPa)"
                Else
                    Plot_Label.Text = "Sigma zz Stresses (ksi)"                                             'ASSIGNS PROPER LABEL
                End If
                Plot_Label.Show()                                                                            'SHOWS LABEL
                Plot_Label.BringToFront()
                Call show_range()
                Call show_max_min()
                ' Set after show_max_min so the next Max_Min click hides the markers.
                max_min_hidden = False


            End If
        End If
    End Sub

    Private Sub Sigma_xz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sigma_xz.Click
        Chart.Focus()                                                                                        'MOVES FOCUS ON PLOT

        If My.Application.OpenForms.Count < 2 Then                                                           'ENSURES NO OTHER FORMS ARE OPEN
            MsgBox("Coming soon, please visit www.sectiontools.example for details.", MsgBoxStyle.Exclamation)

        End If
    End Sub

    Private Sub Sigma_yz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sigma_yz.Click
        Chart.Focus()                                                                                        'MOVES FOCUS ON PLOT

        If My.Application.OpenForms.Count < 2 Then                                                           'ENSURES NO OTHER FORMS ARE OPEN
            MsgBox("Coming soon, please visit www.sectiontools.example for details.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub Shear_resultant_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Chart.Focus()                                                                                        'MOVES FOCUS ON PLOT
        If My.Application.OpenForms.Count < 2 Then                                                           'ENSURES NO OTHER FORMS ARE OPEN
            MsgBox("Coming soon, please visit www.sectiontools.example for details.", MsgBoxStyle.Exclamation)

        End If
    End Sub

    Private Sub Epsilon_zz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Epsilon_zz.Click
        Chart.Focus()                                                                                        'MOVES FOCUS ON PLOT
        If My.Application.OpenForms.Count < 2 Then                                                           'ENSURES NO OTHER FORMS ARE OPEN
            If num_shapes = 0 Then                                                                           'ENSURES AT LEAST ONE SHAPE HAS BEEN DEFINED
                MsgBox("Please add a shape to the section first.", MsgBoxStyle.Exclamation)
            ElseIf Loads_row2.Controls("Vx_value").Text = "" Then                                            'ENSURES LOADS FOR THIS SECTION ARE APPLIED ALREADY
                MsgBox("Please apply loads to the section first.", MsgBoxStyle.Exclamation)
            ElseIf epszz_toggle = True Then                                                                  'ENSURES THIS STRESS TYPE IS NOT ALREADY SHOWN
                Plot_Label.Hide()
                Refresh()
                Chart.Series("epszz").Points.Clear()                                                         'HIDES LABEL AND CLEARS POINTS
                hide_range()                                                                                 'HIDES RANGE TOGGLE BUTTONS AND PANELS
                max_min_hidden = True
                epszz_toggle = False                                                                         'SETS TOGGLES
                colored_shape_lines()                                                                        'BACK TO SHAPE LINES, NOT BLACK
                If fill_toggle = True Then
                    Call fill_shapes()                                                                       'FILLS IN SHAPES IF THE FILL_TOGGLE IS ON
                End If
            Else                                                                                             'IF THE ABOVE IS NOT THE CASE AND strainS ARE NOT YET SHOWN, THEN RUN THE FOLLOWING
                Call thin_black_shape_lines()                                                                'ENSURES SHAPE LINES ARE THIN AND BLACK
                ' Unlike the stress plot, any max/min markers are hidden before the strain points
                ' are drawn and shown again afterwards.
                Call hide_max_min()
                ' Mirror of the stress plot: stress points are removed so only the strain series
                ' shows.
                Chart.Series("sigzz").Points.Clear()
                Call clear_fill()                                                                            'CLEARS FILL

                For temp = 0 To point_index - 1                                                              'FOR ALL POINTS

                    Chart.Series("epszz").Points.AddXY(epszz_xcoord(temp), epszz_ycoord(temp))               'INPUT XCOORDS AND YCCORDS FOR EACH POINT
                    If epszz_red_to_blue = True Then
                        Chart.Series("epszz").Points(temp).MarkerColor = ColorTranslator.FromHtml(epszz_colors(temp))
                    Else
                        Chart.Series("epszz").Points(temp).MarkerColor = ColorTranslator.FromHtml(epszz_colors_alt(temp))
                    End If                                                                                   'ASSIGNS EACH POINT A MARKERCOLOR BASED ON THE EPSILON_ZZ STRAINS

                    ' Same sentinel rule as for sigma zz: only the exact pair of plus and minus
                    ' 1e15 means no threshold, and changing either limit turns filtering on.
                    If thresh_min_epszz = -1000000000000000.0# And thresh_max_epszz = 1000000000000000.0# Then
                        Chart.Series("epszz").Points(temp).MarkerSize = small_contour_marker_size            'IF NO THRESHOLD HAS BEEN SET, THEN EVERY POINT WILL BE DISPLAYED
                    Else
                        ' Strict limits here too: a strain equal to thresh_min_epszz or
                        ' thresh_max_epszz falls outside the band.
                        If epszz(temp) > thresh_min_epszz And epszz(temp) < thresh_max_epszz Then            'IF THE POINT IS BETWEEN THE THRESHOLD LIMITS
                            If thresholdtype = "inside" Then
                                Chart.Series("epszz").Points(temp).MarkerSize = small_contour_marker_size        'IF THE THRESHOLD TYPE IS 'INSIDE', THEN THIS POINT WILL BE DISPLAYED
                            Else
                                Chart.Series("epszz").Points(temp).MarkerSize = 0                                'IF THE THRESHOLD TYPE IS 'OUTSIDE', THEN THIS POINT WILL NOT BE DISPLAYED
                            End If
                        Else                                                                                 'IF THE POINT IS NOT BETWEEN THE THERSHOLD LIMITS
                            If thresholdtype = "inside" Then
                                Chart.Series("epszz").Points(temp).MarkerSize = 0                                'IF THE THRESHOLD TYPE IS 'INSIDE', THEN THIS POINT WILL NOT BE DISPLAYED
                            Else
                                Chart.Series("epszz").Points(temp).MarkerSize = small_contour_marker_size        'IF THE THRESHOLD TYPE IS 'OUTSIDE', THEN THIS POINT WILL BE DISPLAYED
                            End If
                        End If
                    End If
                Next
                epszz_toggle = True                                                                          'TURNS EPSILON_ZZ TOGGLE TO TRUE
                sigzz_toggle = False

                ' Strain is labelled in microstrain whatever units_toggle says.
                Plot_Label.Text = "Epsilon zz (microstrain)"
                Plot_Label.Show()                                                                        'SHOWS LABEL
                Plot_Label.BringToFront()
                Call show_range()
                Call show_max_min()
                max_min_hidden = False

            End If
        End If
    End Sub

    Private Sub range_toggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles range_toggle.Click               'THIS SUB TELLS THE FORM WHAT TO DO WHEN THE RANGE BUTTON IS HIT.
        Chart.Focus()                                                                                                                       'MOVES FOCUS ON PLOT
        If My.Application.OpenForms.Count < 2 Then                                                                                          'ENSURES NO OTHER FORMS ARE OPEN
            If num_shapes = 0 Then                                                                                                          'ENSURES AT LEAST ONE SHAPE HAS BEEN DEFINED
                MsgBox("Please add a shape to the section first.", MsgBoxStyle.Exclamation)
            ElseIf Loads_row2.Controls("Vx_value").Text = "" Then                                                                           'ENSURES LOADS FOR THIS SECTION ARE APPLIED ALREADY
                MsgBox("Please apply loads to the section first.", MsgBoxStyle.Exclamation)
            ElseIf sigzz_toggle = False And epszz_toggle = False Then
                MsgBox("Please post a stress or strain plot first.", MsgBoxStyle.Exclamation)
            Else
                Range_Toggles.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the max/min markers. The current state is held in max_min_hidden, not read
    ''' from the chart.
    ''' </summary>
    Private Sub Max_Min_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Max_Min.Click                          'THIS SUB TELLS THE FORM WHAT TO DO WHEN THE MAX_MIN BUTTON IS HIT.
        Chart.Focus()                                                                                                                       'MOVES FOCUS ON PLOT
        If My.Application.OpenForms.Count < 2 Then                                                                                          'ENSURES NO OTHER FORMS ARE OPEN
            If num_shapes = 0 Then                                                                                                          'ENSURES AT LEAST ONE SHAPE HAS BEEN DEFINED
                MsgBox("Please add a shape to the section first.", MsgBoxStyle.Exclamation)
            ElseIf Loads_row2.Controls("Vx_value").Text = "" Then                                                                           'ENSURES LOADS FOR THIS SECTION ARE APPLIED ALREADY
                MsgBox("Please apply loads to the section first.", MsgBoxStyle.Exclamation)
            ElseIf sigzz_toggle = False And epszz_toggle = False Then
                MsgBox("Please post a stress or strain plot first.", MsgBoxStyle.Exclamation)
            ElseIf max_min_hidden = True Then
                Call show_max_min()
                max_min_hidden = False
            Else
                Call hide_max_min()
                max_min_hidden = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other buttons, zoom runs without checking for other open forms and needs no loads
    ''' or plot.
    ''' </summary>
    Private Sub zoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles zoom.Click                                          'THIS SUB CONTROLS WHAT OCCURS WHEN THE ZOOM BUTTON IS CLICKED/PRESSED
        Chart.Focus()
        If num_shapes = 0 Then
            MsgBox("Please add a shape to the section first.", MsgBoxStyle.Exclamation)                                                     'ENSURES AT LEAST ONE SHAPE HAS BEEN DEFINED

        Else                                                                                                                                'MAKES CHART BIG
            Call make_chart_big()
            If sigzz_toggle = True Or epszz_toggle = True Then
                Plot_Label.BringToFront()
                ' While zoomed, Plot_Label is placed at x 377, y 0, in pixels of its parent.
                Plot_Label.Location = New Point(377, 0)
                If sigzz_toggle = True Then
                    resize_contour_markers("sigzz", small_contour_marker_size, big_contour_marker_size)
                ElseIf epszz_toggle = True Then
                    resize_contour_markers("epszz", small_contour_marker_size, big_contour_marker_size)
                End If
            End If
            Refresh()

            ' Range controls are moved only when they are showing.
            If range_hidden = False Then
                ' The Range table and all nine panels get the same shift, 210 pixels right and 110
                ' down, so they stay aligned. A panel left out would sit apart from the rest.
                Range.Left = Range.Left + 210                                                                                               'MOVES RANGE CONTROLS RIGHT AND DOWN A BIT
                Range.Top = Range.Top + 110
                range_panel_1.Left = range_panel_1.Left + 210
                range_panel_2.Left = range_panel_2.Left + 210
                range_panel_3.Left = range_panel_3.Left + 210
                range_panel_4.Left = range_panel_4.Left + 210
                range_panel_5.Left = range_panel_5.Left + 210
                range_panel_6.Left = range_panel_6.Left + 210
                range_panel_7.Left = range_panel_7.Left + 210
                range_panel_8.Left = range_panel_8.Left + 210
                range_panel_9.Left = range_panel_9.Left + 210
                range_panel_1.Top = range_panel_1.Top + 110
                range_panel_2.Top = range_panel_2.Top + 110
                range_panel_3.Top = range_panel_3.Top + 110
                range_panel_4.Top = range_panel_4.Top + 110
                range_panel_5.Top = range_panel_5.Top + 110
                range_panel_6.Top = range_panel_6.Top + 110
                range_panel_7.Top = range_panel_7.Top + 110
                range_panel_8.Top = range_panel_8.Top + 110
                range_panel_9.Top = range_panel_9.Top + 110

                range_panel_1.BringToFront()
                range_panel_2.BringToFront()
                range_panel_3.BringToFront()
                range_panel_4.BringToFront()
                range_panel_5.BringToFront()
                range_panel_6.BringToFront()
                range_panel_7.BringToFront()
                range_panel_8.BringToFront()
                range_panel_9.BringToFront()
                ' Range is brought forward last so it sits above the panels.
                Range.BringToFront()
            End If
            Refresh()
        End If

    End Sub

    Private Sub Query_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Chart.Focus()                                                                                                                       'MOVES FOCUS ON PLOT
        If My.Application.OpenForms.Count < 2 Then                                                                                          'ENSURES NO OTHER FORMS ARE OPEN
            If num_shapes = 0 Then                                                                                                          'ENSURES AT LEAST ONE SHAPE HAS BEEN DEFINED
                MsgBox("Please add a shape to the section first.", MsgBoxStyle.Exclamation)
            Else
                Query.Enabled = True
                Query.Show()                                                                                                                'OTHERWISE SHOW QUERY
            End If

        End If



    End Sub

End Class
