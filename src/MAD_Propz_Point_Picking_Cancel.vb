' Handles two buttons that drive point picking on the main chart: one opens the loads toolbox and
' the other cancels whatever chart pick is in progress. Cancel first returns the layout to its
' small-chart form and shifts the range legend. It then looks for the first visible dialog in a
' fixed order, clears that dialog's pick-related text, removes the marking from chart points
' already picked and gives input back to that dialog while the main form stays disabled. The
' waiting_for_* flags are shared state set elsewhere when a pick begins, and Cancel resets the
' ones tied to the branch it takes. When no listed dialog is visible, the flags alone choose the
' cleanup.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class MAD_Propz
    Inherits System.Windows.Forms.Form

    Private Sub Loads_Toolbox_Launch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Loads_Toolbox_Launch.Click
        Chart.Focus()
        ' The toolbox opens only when fewer than two forms are open, which means only the main
        ' form. With the main form and Loading both open, the count is 2 and nothing is shown.
        If My.Application.OpenForms.Count < 2 Then Loads_Toolbox.Show()
    End Sub

    ''' <summary>
    ''' The if-chain below is ordered, so only the first visible dialog that matches gets its
    ''' cleanup. Flags belonging to other branches keep their values.
    ''' </summary>
    Private Sub Point_Picking_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Point_Picking_Cancel.Click
        Chart.Focus()

        ' Large_Panel is raised and shown before the chart is shrunk and the legend moved, and it
        ' is hidden again only after that work.
        Large_Panel.BringToFront()
        Large_Panel.Show()
        Plot_Label.Location = New Point(377, 100)
        make_chart_small()
        ' Only one contour set is resized, from the big marker size to the small one. sigzz wins
        ' when both toggles are on, and nothing is resized when neither is.
        If sigzz_toggle Then
            resize_contour_markers("sigzz", big_contour_marker_size, small_contour_marker_size)
        ElseIf epszz_toggle Then
            resize_contour_markers("epszz", big_contour_marker_size, small_contour_marker_size)
        End If
        Me.Refresh()

        ' The legend and its nine panels all move by the same offset, 210 left and 110 up, so they
        ' stay aligned with each other. A control at (500, 300) ends at (290, 190). The move
        ' happens between hide_range and show_range, and it is skipped when the legend is already
        ' hidden.
        If range_hidden = False Then
            hide_range()

            Range.Left -= 210
            Range.Top -= 110
            range_panel_1.Left -= 210
            range_panel_2.Left -= 210
            range_panel_3.Left -= 210
            range_panel_4.Left -= 210
            range_panel_5.Left -= 210
            range_panel_6.Left -= 210
            range_panel_7.Left -= 210
            range_panel_8.Left -= 210
            range_panel_9.Left -= 210
            range_panel_1.Top -= 110
            range_panel_2.Top -= 110
            range_panel_3.Top -= 110
            range_panel_4.Top -= 110
            range_panel_5.Top -= 110
            range_panel_6.Top -= 110
            range_panel_7.Top -= 110
            range_panel_8.Top -= 110
            range_panel_9.Top -= 110
            show_range()
        End If
        Large_Panel.Hide()

        Me.Refresh()

        ' Polygon__Shape is checked first, so it wins over any other visible dialog. If it is
        ' visible but no region pick is pending, the chain moves on to the next check.
        If Polygon__Shape.Visible = True And waiting_for_region_points Then ' We were getting points for a polygon shape.  Close the regioh, re-enable the polygon form
            ' Emptying the region series and zeroing num_region_points drops every point clicked
            ' so far, so the next region pick starts from nothing.
            Chart.Series("region").Points.Clear()

            ' The main form is disabled and kept topmost while the dialog is also made topmost,
            ' raised and enabled, which hands input back to the dialog. Most branches below repeat
            ' this pattern.
            Me.Enabled = False
            Me.TopMost = True
            Polygon__Shape.TopMost = True
            Polygon__Shape.BringToFront()
            Polygon__Shape.Enabled = True

            num_region_points = 0
            waiting_for_region_points = False
            Me.Refresh()

            ' With no shapes, both axes return to a fixed range of -100 to 100. An interval of 20
            ' gives 11 labelled positions per axis: -100, -80, through 100.
            If num_shapes = 0 Then
                Chart.ChartAreas("ChartArea1").AxisX.Interval = 20
                Chart.ChartAreas("ChartArea1").AxisX.Maximum = 100
                Chart.ChartAreas("ChartArea1").AxisX.Minimum = -100

                Chart.ChartAreas("ChartArea1").AxisY.Interval = 20
                Chart.ChartAreas("ChartArea1").AxisY.Maximum = 100
                Chart.ChartAreas("ChartArea1").AxisY.Minimum = -100
            End If

        ElseIf Stress_Query.Visible = True Then 'Cancel set for a point. Re-enable the form 
            Me.Enabled = False
            Me.TopMost = True
            ' Both coordinate boxes are blanked, so the dialog comes back with no point entered.
            Stress_Query.query_x.Text = ""
            Stress_Query.query_y.Text = ""
            Stress_Query.TopMost = True
            Stress_Query.BringToFront()
            Stress_Query.Enabled = True

            waiting_for_shape_x_y_point = False

        ElseIf Loading.Visible = True Then
            ' Loads_Toolbox is raised before Loading, so Loading ends up in front of the toolbox.
            Me.Enabled = False
            Me.TopMost = True
            Loads_Toolbox.TopMost = True
            Loads_Toolbox.BringToFront()
            Loading.Load_Application_Point.Text = Nothing
            Loading.TopMost = True
            Loading.BringToFront()
            Loading.Enabled = True

            waiting_for_load_app_points = False

        ElseIf Load__Shift.Visible = True Then
            Me.Enabled = False
            Me.TopMost = True
            Load__Shift.Load_Application_Point.Text = Nothing
            Load__Shift.TopMost = True
            Load__Shift.BringToFront()
            Load__Shift.Enabled = True

            waiting_for_load_app_points = False

        ElseIf Delete_Shapes.Visible = True Then
            Me.Enabled = False
            Me.TopMost = True
            Delete_Shapes.TopMost = True
            Delete_Shapes.BringToFront()
            Delete_Shapes.Enabled = True
            ' The shape list text is set to Nothing, so no shape shows as chosen when the dialog
            ' returns.
            Delete_Shapes.Shape_List.Text = Nothing

            waiting_for_shape_selection = False

        ElseIf Export_Shapes.Visible = True Then
            Me.Enabled = False
            Me.TopMost = True
            Export_Shapes.TopMost = True
            Export_Shapes.BringToFront()
            Export_Shapes.Enabled = True
            Export_Shapes.Shape_List.Text = Nothing

            waiting_for_shape_selection = False

        ElseIf Shape_Propz.Visible = True Then
            Me.Enabled = False
            Me.TopMost = True
            Shape_Propz.TopMost = True
            Shape_Propz.BringToFront()
            Shape_Propz.Enabled = True
            Shape_Propz.Shape_List.Text = Nothing

            waiting_for_shape_selection = False
        ElseIf Distance_Query.Visible = True Then
            Me.Enabled = False
            Me.TopMost = True
            Distance_Query.TopMost = True
            Distance_Query.BringToFront()
            Distance_Query.Enabled = True

            ' A pending second distance point means the first one is stored in
            ' picked_point_series_1 and picked_point_index_1. Its marker fill is set to its border
            ' color and its label is removed. When only the first point is pending, no chart point
            ' is touched.
            If waiting_for_second_distance_point Then
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerColor = Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerBorderColor
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).Label = Nothing
            End If
            waiting_for_first_distance_point = False
            waiting_for_second_distance_point = False
        ElseIf Angle_Query.Visible = True Then

            Me.Enabled = False
            Me.TopMost = True
            Angle_Query.TopMost = True
            Angle_Query.BringToFront()
            Angle_Query.Enabled = True

            ' Waiting for the third angle point means two points are stored, so both are unmarked.
            ' Waiting for the second means only the first is stored. The third is tested first so
            ' that both stored points get handled.
            If waiting_for_third_angle_point Then
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerColor = Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerBorderColor
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).Label = Nothing
                Chart.Series(picked_point_series_2).Points(picked_point_index_2).MarkerColor = Chart.Series(picked_point_series_2).Points(picked_point_index_2).MarkerBorderColor
                Chart.Series(picked_point_series_2).Points(picked_point_index_2).Label = Nothing
            ElseIf waiting_for_second_angle_point Then
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerColor = Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerBorderColor
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).Label = Nothing
            End If

            waiting_for_first_angle_point = False
            waiting_for_second_angle_point = False
            waiting_for_third_angle_point = False

        ElseIf Modify_Shapes.Visible = True Then
            ' Modify_Shapes blanks all five of its shape lists. A pending distance pick also
            ' clears the translate and copy boxes, and a pending angle pick clears rotate_theta.
            Me.Enabled = False
            Me.TopMost = True
            Modify_Shapes.TopMost = True
            Modify_Shapes.BringToFront()
            Modify_Shapes.Enabled = True
            Modify_Shapes.Translate_Shape_List.Text = Nothing
            Modify_Shapes.Rotate_Shape_List.Text = Nothing
            Modify_Shapes.Flip_Shape_List.Text = Nothing
            Modify_Shapes.edit_shape_list.Text = Nothing
            Modify_Shapes.Copy_Shape_List.Text = Nothing

            If waiting_for_second_distance_point Then
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerColor = Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerBorderColor
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).Label = Nothing
                Modify_Shapes.translate_x.Text = ""
                Modify_Shapes.translate_y.Text = ""
                Modify_Shapes.copy_x.Text = ""
                Modify_Shapes.copy_y.Text = ""
            End If
            If waiting_for_third_angle_point Then
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerColor = Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerBorderColor
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).Label = Nothing
                Chart.Series(picked_point_series_2).Points(picked_point_index_2).MarkerColor = Chart.Series(picked_point_series_2).Points(picked_point_index_2).MarkerBorderColor
                Chart.Series(picked_point_series_2).Points(picked_point_index_2).Label = Nothing
                Modify_Shapes.rotate_theta.Text = ""

            ElseIf waiting_for_second_angle_point Then
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerColor = Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerBorderColor
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).Label = Nothing
                Modify_Shapes.rotate_theta.Text = ""
            End If
            ' Every pick flag this dialog can use is reset, not only the one that was active.
            waiting_for_shape_selection = False
            waiting_for_first_distance_point = False
            waiting_for_second_distance_point = False
            waiting_for_first_angle_point = False
            waiting_for_second_angle_point = False
            waiting_for_third_angle_point = False
            waiting_for_shape_x_y_point = False
        ElseIf Shape_Loading_Query.Visible = True And waiting_for_shape_selection Then
            Me.Enabled = False
            Me.TopMost = True
            Shape_Loading_Query.TopMost = True
            Shape_Loading_Query.BringToFront()
            Shape_Loading_Query.Enabled = True
            Shape_Loading_Query.Shape_List_Selection.Text = Nothing
            waiting_for_shape_selection = False
            Me.Refresh()
        ElseIf Shape_Loading_Query.Visible = True And waiting_for_region_points Then
            ' The region series is emptied and the form redrawn before input moves to the dialog.
            Chart.Series("region").Points.Clear()
            Me.Refresh()
            Me.Enabled = False
            Me.TopMost = True
            Shape_Loading_Query.TopMost = True
            Shape_Loading_Query.BringToFront()
            Shape_Loading_Query.Enabled = True
            Shape_Loading_Query.Shape_List_Selection.Text = Nothing
            num_region_points = 0
            waiting_for_region_points = False
            Me.Refresh()

        ElseIf Query.Visible = True Then
            Me.Enabled = False
            Me.TopMost = True
            Query.TopMost = True
            Query.BringToFront()
            Query.Enabled = True
            ' The stored picked points are unmarked in the same way as in the distance and angle
            ' dialogs above.
            If waiting_for_second_distance_point Then
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerColor = Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerBorderColor
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).Label = Nothing
            End If
            If waiting_for_third_angle_point Then
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerColor = Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerBorderColor
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).Label = Nothing
                Chart.Series(picked_point_series_2).Points(picked_point_index_2).MarkerColor = Chart.Series(picked_point_series_2).Points(picked_point_index_2).MarkerBorderColor
                Chart.Series(picked_point_series_2).Points(picked_point_index_2).Label = Nothing

            ElseIf waiting_for_second_angle_point Then
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerColor = Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerBorderColor
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).Label = Nothing
            End If
            ' Query resets every pick flag except the region flag and the shape x-y flag.
            waiting_for_load_app_points = False
            waiting_for_first_distance_point = False
            waiting_for_second_distance_point = False
            waiting_for_shape_selection = False
            waiting_for_first_angle_point = False
            waiting_for_second_angle_point = False
            waiting_for_third_angle_point = False

        ElseIf waiting_for_shape_x_y_point Then
            ' This branch runs only when none of the listed dialogs is visible. The flag is
            ' cleared before the forms are restored.
            waiting_for_shape_x_y_point = False

            Me.Enabled = False
            Me.TopMost = True
            ' Every open form except this main form is re-enabled and raised. Only each
            ' form's top-level Controls are searched, so a shape_x1 or shape_y1 box inside a panel
            ' or group box is not cleared.
            For Each OpenForm As Form In My.Application.OpenForms
                ' The main form is skipped by comparing its Name, so any other form with that name
                ' would be skipped too.
                If OpenForm.Name <> "MAD_Propz" Then
                    OpenForm.TopMost = True
                    OpenForm.BringToFront()
                    OpenForm.Enabled = True
                    For Each ctl As Object In OpenForm.Controls
                        ' ctl is typed as Object, so name and text are resolved late at run time.
                        ' A control with neither name is left unchanged.
                        If ctl.name = "shape_x1" Then
                            ctl.text = ""
                        ElseIf ctl.name = "shape_y1" Then
                            ctl.text = ""
                        End If
                    Next ctl

                End If
            Next OpenForm
        ElseIf waiting_for_first_distance_point Or waiting_for_second_distance_point Then
            ' Here the distance flags alone drive the cleanup. Rectangular_Section also gets its
            ' input back, while the other case only unmarks the first picked point.
            If Rectangular_Section.Visible = True Then
                If waiting_for_second_distance_point Then
                    Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerColor = Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerBorderColor
                    Chart.Series(picked_point_series_1).Points(picked_point_index_1).Label = Nothing
                End If
                ' Only the first box still showing the prompt is blanked. If d1 and d2 both read
                ' "Choose 2 points", d1 is cleared and d2 keeps the prompt.
                If Rectangular_Section.d1.Text = "Choose 2 points" Then
                    Rectangular_Section.d1.Text = ""
                ElseIf Rectangular_Section.d2.Text = "Choose 2 points" Then
                    Rectangular_Section.d2.Text = ""
                End If
                Me.Enabled = False
                Me.TopMost = True
                Rectangular_Section.TopMost = True
                Rectangular_Section.BringToFront()
                Rectangular_Section.Enabled = True

            ElseIf waiting_for_second_distance_point Then
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerColor = Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerBorderColor
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).Label = Nothing

            End If
            waiting_for_first_distance_point = False
            waiting_for_second_distance_point = False
        ElseIf waiting_for_first_angle_point Or waiting_for_second_angle_point Or waiting_for_third_angle_point Then
            ' The unmarking is the same as for the angle dialogs above, but no form is re-enabled
            ' here, so the main form's enabled state is left as it was.
            If waiting_for_third_angle_point Then
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerColor = Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerBorderColor
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).Label = Nothing
                Chart.Series(picked_point_series_2).Points(picked_point_index_2).MarkerColor = Chart.Series(picked_point_series_2).Points(picked_point_index_2).MarkerBorderColor
                Chart.Series(picked_point_series_2).Points(picked_point_index_2).Label = Nothing

            ElseIf waiting_for_second_angle_point Then
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerColor = Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerBorderColor
                Chart.Series(picked_point_series_1).Points(picked_point_index_1).Label = Nothing

            End If
            waiting_for_first_angle_point = False
            waiting_for_second_angle_point = False
            waiting_for_third_angle_point = False

        End If

    End Sub

    Private Sub Chart_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart.MouseHover
    End Sub

End Class
