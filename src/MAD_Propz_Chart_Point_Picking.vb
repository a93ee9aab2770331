' Turns mouse releases on the chart into input for whichever dialog is waiting for a chart pick,
' with a separate branch that opens a shape context menu. A group of waiting_for_* form flags
' chooses the mode. Most modes hit-test the click, accept it only near an existing data point,
' paint that marker pink with a label, and save its index, series and colour in the shared
' picked_point_* fields. Modes that need several clicks (distance, angle) clear their own flag and
' set the next one, so each click moves the sequence forward. The final click writes coordinates
' or results into the dialog, disables this form, raises the dialog, shrinks the chart with
' make_chart_small and restores the saved marker colours.
Partial Public Class MAD_Propz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when a mouse button is released over the chart. The waiting_for_* flags are tested in
    ''' the order written, so if more than one is set, only the first one listed is handled on this
    ''' click.
    ''' </summary>
    Private Sub Chart_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseUp

        ' Every button except the right one goes through the picking modes below. A right click
        ' only opens the shape context menu in the final Else.
        If e.Button <> MouseButtons.Right Then
            ' Load-application mode takes a single click, and the coordinates of the picked point
            ' go to either the Loading or the Load__Shift dialog.
            If waiting_for_load_app_points Then
                Dim test As DataVisualization.Charting.HitTestResult
                ' HitTest gives a PointIndex of -1 when no data point is under the cursor, so the
                ' test below skips clicks on empty chart space.
                test = Chart.HitTest(e.X, e.Y) 'Store the location of the click.

                If test.PointIndex >= 0 Then 'A point is clicked.
                    Dim dx As Single
                    Dim dy As Single
                    ' The values written to dialogs are the stored X and Y of the hit point, not
                    ' the mouse position, so every pick snaps to an existing chart point. Both are
                    ' narrowed to Single.
                    Dim clicked_x As Single = test.Series.Points(test.PointIndex).XValue
                    Dim clicked_y As Single = test.Series.Points(test.PointIndex).YValues(0)
                    Dim mouse_chart_x As Single
                    Dim mouse_chart_y As Single
                    ' Converting the pixel position to axis values lets the mouse be compared with
                    ' the point in data units.
                    mouse_chart_x = Chart.ChartAreas("ChartArea1").AxisX.PixelPositionToValue(e.X)
                    mouse_chart_y = Chart.ChartAreas("ChartArea1").AxisY.PixelPositionToValue(e.Y)
                    dx = mouse_chart_x - clicked_x
                    dy = mouse_chart_y - clicked_y
                    Dim dist As Single
                    ' This is the straight-line gap in data units, with the x and y offsets added
                    ' together even though the two axes may use different scales.
                    dist = Math.Sqrt((dx) ^ 2 + (dy) ^ 2)

                    Dim total_x_space As Double
                    ' The tolerance is a share of the visible x-axis range, so the accepted radius
                    ' grows as the user zooms out.
                    total_x_space = Chart.ChartAreas("ChartArea1").AxisX.Maximum - Chart.ChartAreas("ChartArea1").AxisX.Minimum

                    Dim fractional_difference As Double = 0.02
                    ' Example: an x axis from 0 to 50 gives a span of 50, so the cutoff is 1 unit.
                    ' A click 0.8 units from the point is accepted and one 1.2 units away is
                    ' ignored, which leaves the flag set.
                    If dist / total_x_space < fractional_difference Then

                        ' These saved values let the marker be restored after the dialog is
                        ' updated. The _1 fields are shared with the distance, angle and
                        ' shape-point modes.
                        picked_point_index_1 = test.PointIndex
                        picked_point_series_1 = test.Series.Name
                        picked_point_color_1 = test.Series.Points(test.PointIndex).MarkerColor

                        test.Series.Points(test.PointIndex).MarkerColor = Color.Pink
                        ' The font is set on the whole series, so it affects every label drawn by
                        ' that series and not only the picked point.
                        test.Series.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, 0)
                        test.Series.Points(test.PointIndex).Label = "Selected"
                        test.Series.Points(test.PointIndex).LabelBackColor = Color.White
                        test.Series.Points(test.PointIndex).LabelBorderColor = Color.Black

                        ' Refresh forces the pink marker to paint. The Sleep then blocks the UI
                        ' thread for 700 ms so the user can see it before the chart is shrunk and
                        ' the colour is put back.
                        Me.Refresh()
                        Threading.Thread.Sleep(700)

                        ' Loading is checked before Load__Shift. If neither is visible, the flag
                        ' stays set, but the highlight is still undone below.
                        If Loading.Visible = True Then
                            ' Assigning the Single to Text converts it to a string with default
                            ' formatting, with no scientific format as in the distance fields.
                            Loading.load_app_x.Text = clicked_x
                            Loading.load_app_y.Text = clicked_y

                            waiting_for_load_app_points = False
                            ' Integer 0 and 1 convert to False and True. This form is disabled and
                            ' kept on top while the dialog is brought to the front to take input.
                            Me.Enabled = 0
                            Me.TopMost = 1
                            Loads_Toolbox.TopMost = 1
                            Loads_Toolbox.BringToFront()
                            Loading.TopMost = 1
                            Loading.BringToFront()
                            Loading.Enabled = 1
                        ElseIf Load__Shift.Visible = True Then
                            Load__Shift.load_shift_x.Text = clicked_x
                            Load__Shift.load_shift_y.Text = clicked_y

                            waiting_for_load_app_points = False
                            Me.Enabled = 0
                            Me.TopMost = 1
                            Load__Shift.TopMost = 1
                            Load__Shift.BringToFront()
                            Load__Shift.Enabled = 1
                        End If

                        ' The chart is shrunk first, and then the marker saved above is set back
                        ' to its original colour with its label removed.
                        make_chart_small()

                        ' The series is found by the name saved in picked_point_series_1, so this
                        ' only works while a series with that name still exists.
                        Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerColor = picked_point_color_1
                        Chart.Series(picked_point_series_1).Points(picked_point_index_1).Label = Nothing

                    End If

                End If
            ElseIf waiting_for_shape_selection Then

                ' In shape-selection mode, any point on a shape's outline or fill series selects
                ' that shape. This mode has no distance tolerance check.
                Dim test As DataVisualization.Charting.HitTestResult
                test = Chart.HitTest(e.X, e.Y) 'Store the location of the click.

                ' No highlight is drawn and no picked_point_* fields are set in this mode, so
                ' nothing needs to be restored.
                If test.PointIndex >= 0 Then 'A point is clicked.
                    Dim dx As Single
                    Dim dy As Single
                    Dim clicked_x As Single = test.Series.Points(test.PointIndex).XValue
                    Dim clicked_y As Single = test.Series.Points(test.PointIndex).YValues(0)
                    Dim mouse_chart_x As Single
                    Dim mouse_chart_y As Single

                    Dim series_name As String = test.Series.Name
                    Dim picked_shape_index As Integer
                    ' shape_names is read from index 1 through num_shapes. Example: a series named
                    ' "beam_fill" matches the shape "beam" through the second test.
                    For picked_shape_index = 1 To num_shapes
                        If (series_name = shape_names(picked_shape_index)) Or (series_name = shape_names(picked_shape_index) & "_fill") Then
                            ' The dialogs are tried in this order: Shape_Propz,
                            ' Shape_Loading_Query, Delete_Shapes, Modify_Shapes and Export_Shapes.
                            ' Only the first visible one receives the name. If none is visible,
                            ' waiting_for_shape_selection stays True.
                            If Shape_Propz.Visible Then

                                ' The shape list text is set before calc_shape_propz runs, so the
                                ' properties are worked out for the shape just picked.
                                Shape_Propz.Shape_List.Text = shape_names(picked_shape_index)
                                calc_shape_propz()

                                Me.Enabled = 0
                                Me.TopMost = 1
                                Shape_Propz.Enabled = 1
                                Shape_Propz.TopMost = 1
                                Shape_Propz.BringToFront()

                                waiting_for_shape_selection = False

                            ElseIf Shape_Loading_Query.Visible Then
                                ' The flag is cleared before the loading calculation runs, so a
                                ' click during that work is not taken as another shape pick.
                                waiting_for_shape_selection = False

                                Shape_Loading_Query.Shape_List_Selection.Text = shape_names(picked_shape_index)

                                ' Calc_Shape_Loading runs after the selection text is set, so it
                                ' works on the picked shape.
                                Calc_Shape_Loading()
                                make_chart_small()

                                Me.Enabled = 0
                                Me.TopMost = 1
                                Shape_Loading_Query.Enabled = 0
                                Shape_Loading_Query.TopMost = 1
                                ' Query is also set to stay on top along with Shape_Loading_Query.
                                Query.TopMost = 1
                                Shape_Loading_Query.Enabled = 1
                                Shape_Loading_Query.TopMost = 1
                                Shape_Loading_Query.BringToFront()
                            ElseIf Delete_Shapes.Visible Then
                                waiting_for_shape_selection = False

                                Delete_Shapes.Shape_List.Text = shape_names(picked_shape_index)

                                make_chart_small()

                                Me.Enabled = 0
                                Me.TopMost = 1

                                Delete_Shapes.Enabled = 1
                                Delete_Shapes.TopMost = 1
                                Delete_Shapes.BringToFront()
                            ElseIf Modify_Shapes.Visible Then
                                waiting_for_shape_selection = False

                                ' All five tab lists in Modify_Shapes get the same name, so the
                                ' picked shape is selected whichever tab is open.
                                Modify_Shapes.Translate_Shape_List.Text = shape_names(picked_shape_index)
                                Modify_Shapes.Rotate_Shape_List.Text = shape_names(picked_shape_index)
                                Modify_Shapes.Flip_Shape_List.Text = shape_names(picked_shape_index)
                                Modify_Shapes.edit_shape_list.Text = shape_names(picked_shape_index)
                                Modify_Shapes.Copy_Shape_List.Text = shape_names(picked_shape_index)

                                make_chart_small()

                                Me.Enabled = 0
                                Me.TopMost = 1

                                Modify_Shapes.Enabled = 1
                                Modify_Shapes.TopMost = 1
                                Modify_Shapes.BringToFront()
                            ElseIf Export_Shapes.Visible Then
                                waiting_for_shape_selection = False

                                Export_Shapes.Shape_List.Text = shape_names(picked_shape_index)

                                make_chart_small()

                                Me.Enabled = 0
                                Me.TopMost = 1

                                Export_Shapes.Enabled = 1
                                Export_Shapes.TopMost = 1
                                Export_Shapes.BringToFront()
                            End If
                        End If
                    Next
                End If

            ElseIf waiting_for_first_distance_point Then
                ' The first distance click highlights its point as "Point 1" and leaves it pink.
                ' Nothing is restored here, because the second click restores both points.
                Dim test As DataVisualization.Charting.HitTestResult
                test = Chart.HitTest(e.X, e.Y) 'Store the location of the click.

                If test.PointIndex >= 0 Then 'A point is clicked.
                    Dim dx As Single
                    Dim dy As Single
                    Dim clicked_x As Single = test.Series.Points(test.PointIndex).XValue
                    Dim clicked_y As Single = test.Series.Points(test.PointIndex).YValues(0)
                    Dim mouse_chart_x As Single
                    Dim mouse_chart_y As Single
                    mouse_chart_x = Chart.ChartAreas("ChartArea1").AxisX.PixelPositionToValue(e.X)
                    mouse_chart_y = Chart.ChartAreas("ChartArea1").AxisY.PixelPositionToValue(e.Y)
                    dx = mouse_chart_x - clicked_x
                    dy = mouse_chart_y - clicked_y
                    Dim dist As Single
                    dist = Math.Sqrt((dx) ^ 2 + (dy) ^ 2)

                    Dim total_x_space As Double
                    total_x_space = Chart.ChartAreas("ChartArea1").AxisX.Maximum - Chart.ChartAreas("ChartArea1").AxisX.Minimum

                    Dim fractional_difference As Double = 0.02
                    If dist / total_x_space < fractional_difference Then
                        picked_point_index_1 = test.PointIndex
                        picked_point_series_1 = test.Series.Name
                        picked_point_color_1 = test.Series.Points(test.PointIndex).MarkerColor

                        test.Series.Points(test.PointIndex).MarkerColor = Color.Pink
                        test.Series.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, 0)
                        test.Series.Points(test.PointIndex).Label = "Point 1"
                        test.Series.Points(test.PointIndex).LabelBackColor = Color.White
                        test.Series.Points(test.PointIndex).LabelBorderColor = Color.Black

                        ' The first point goes to the Modify_Shapes translate or copy fields, to
                        ' the dist_x1 and dist_y1 form fields for Rectangular_Section, or else to
                        ' Distance_Query. The second click reads it back from the same place.
                        If Modify_Shapes.Visible Then
                            If Modify_Shapes.Modify_Tab.SelectedTab.Name = "Translate_Tab" Then
                                ' These boxes hold the first point only for a short time. The
                                ' second click replaces them with the offset from this point to
                                ' the second one.
                                Modify_Shapes.translate_x.Text = clicked_x
                                Modify_Shapes.translate_y.Text = clicked_y
                            ElseIf Modify_Shapes.Modify_Tab.SelectedTab.Name = "Copy_Tab" Then
                                Modify_Shapes.copy_x.Text = clicked_x
                                Modify_Shapes.copy_y.Text = clicked_y
                            End If
                        ElseIf Rectangular_Section.Visible Then
                            ' For Rectangular_Section, the first point is kept at full Single
                            ' precision in form fields instead of a text box.
                            dist_x1 = clicked_x
                            dist_y1 = clicked_y
                        Else
                            ' The format "0.000e+0" writes four significant digits in scientific
                            ' form. For example, 2500 becomes "2.500e+3".
                            Distance_Query.dist_x1.Text = Format(clicked_x, "0.000e+0")
                            Distance_Query.dist_y1.Text = Format(clicked_y, "0.000e+0")
                        End If

                        ' The flags are switched so the next accepted click is handled by the
                        ' second-distance branch.
                        waiting_for_first_distance_point = False
                        waiting_for_second_distance_point = True

                    End If
                End If

            ElseIf waiting_for_region_points Then

                ' Region mode uses the raw mouse position instead of snapping to a data point. The
                ' hit test result is not used.
                Dim test As DataVisualization.Charting.HitTestResult
                test = Chart.HitTest(e.X, e.Y) 'Store the location of the click.

                Dim mouse_chart_x As Single
                Dim mouse_chart_y As Single
                mouse_chart_x = Chart.ChartAreas("ChartArea1").AxisX.PixelPositionToValue(e.X)
                mouse_chart_y = Chart.ChartAreas("ChartArea1").AxisY.PixelPositionToValue(e.Y)

                ' A click is only taken when it lies strictly inside both axis ranges, so clicks
                ' on the axes or margins add nothing.
                If (mouse_chart_x > Chart.ChartAreas("ChartArea1").AxisX.Minimum And mouse_chart_x < Chart.ChartAreas("ChartArea1").AxisX.Maximum) And (mouse_chart_y > Chart.ChartAreas("ChartArea1").AxisY.Minimum And mouse_chart_y < Chart.ChartAreas("ChartArea1").AxisY.Maximum) Then

                    ' The first click adds three copies of itself. Clicks at P, Q and R leave the
                    ' series as [P,P,P], then [P,Q,P,P], then [P,Q,R,P,P], so it always has
                    ' num_region_points + 2 points and closes back on the start.
                    If num_region_points = 0 Then
                        Chart.Series("region").Points.AddXY(mouse_chart_x, mouse_chart_y)
                        Chart.Series("region").Points.AddXY(mouse_chart_x, mouse_chart_y)
                        Chart.Series("region").Points.AddXY(mouse_chart_x, mouse_chart_y)
                        num_region_points += 1

                    ElseIf num_region_points > 0 Then
                        ' The copy of the start point at index num_region_points is moved to the
                        ' new click, and a fresh copy of point 0 is added to keep the outline
                        ' closed.
                        Chart.Series("region").Points(num_region_points).XValue = mouse_chart_x
                        Chart.Series("region").Points(num_region_points).YValues(0) = mouse_chart_y
                        Chart.Series("region").Points.AddXY(Chart.Series("region").Points(0).XValue, Chart.Series("region").Points(0).YValues(0))
                        num_region_points += 1
                    End If

                End If


            ElseIf waiting_for_second_distance_point Then

                ' The second distance click needs the first-point data stored by the branch above,
                ' whether in the text boxes, the dist_x1/dist_y1 fields or the Distance_Query
                ' boxes.
                Dim test As DataVisualization.Charting.HitTestResult
                test = Chart.HitTest(e.X, e.Y) 'Store the location of the click.

                If test.PointIndex >= 0 Then 'A point is clicked.
                    Dim dx As Single
                    Dim dy As Single
                    Dim clicked_x As Single = test.Series.Points(test.PointIndex).XValue
                    Dim clicked_y As Single = test.Series.Points(test.PointIndex).YValues(0)
                    Dim mouse_chart_x As Single
                    Dim mouse_chart_y As Single
                    mouse_chart_x = Chart.ChartAreas("ChartArea1").AxisX.PixelPositionToValue(e.X)
                    mouse_chart_y = Chart.ChartAreas("ChartArea1").AxisY.PixelPositionToValue(e.Y)
                    dx = mouse_chart_x - clicked_x
                    dy = mouse_chart_y - clicked_y
                    Dim dist As Single
                    dist = Math.Sqrt((dx) ^ 2 + (dy) ^ 2)

                    Dim total_x_space As Double
                    total_x_space = Chart.ChartAreas("ChartArea1").AxisX.Maximum - Chart.ChartAreas("ChartArea1").AxisX.Minimum

                    Dim fractional_difference As Double = 0.02
                    If dist / total_x_space < fractional_difference Then
                        ' The second pick goes into the _2 fields so that both highlighted markers
                        ' can be restored at the end.
                        picked_point_index_2 = test.PointIndex
                        picked_point_series_2 = test.Series.Name
                        picked_point_color_2 = test.Series.Points(test.PointIndex).MarkerColor

                        test.Series.Points(test.PointIndex).MarkerColor = Color.Pink
                        test.Series.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, 0)
                        test.Series.Points(test.PointIndex).Label = "Point 2"
                        test.Series.Points(test.PointIndex).LabelBackColor = Color.White
                        test.Series.Points(test.PointIndex).LabelBorderColor = Color.Black

                        ' Both distance flags are cleared, which ends the sequence before the
                        ' dialog is raised.
                        waiting_for_first_distance_point = False
                        waiting_for_second_distance_point = False

                        Me.Refresh()
                        Threading.Thread.Sleep(700)

                        If Modify_Shapes.Visible Then

                            If Modify_Shapes.Modify_Tab.SelectedTab.Name = "Translate_Tab" Then
                                ' The box still holds the first point, so -(first - second) gives
                                ' second - first. Example: first point (2,3) and second point
                                ' (5,1) give translate 3 and -2.
                                Modify_Shapes.translate_x.Text = -(CDbl(Modify_Shapes.translate_x.Text) - clicked_x)
                                Modify_Shapes.translate_y.Text = -(CDbl(Modify_Shapes.translate_y.Text) - clicked_y)
                            ElseIf Modify_Shapes.Modify_Tab.SelectedTab.Name = "Copy_Tab" Then
                                Modify_Shapes.copy_x.Text = -(CDbl(Modify_Shapes.copy_x.Text) - clicked_x)
                                Modify_Shapes.copy_y.Text = -(CDbl(Modify_Shapes.copy_y.Text) - clicked_y)
                            End If


                            Me.Enabled = 0
                            Me.TopMost = 1
                            Modify_Shapes.Enabled = 1
                            Modify_Shapes.Show()
                            Modify_Shapes.TopMost = 1
                            Modify_Shapes.BringToFront()
                        ElseIf Rectangular_Section.Visible Then

                            ' d1 is filled first if it still shows its placeholder text, otherwise
                            ' d2. Points (0,0) and (3,4) give 5. If both boxes are already filled,
                            ' no value is written.
                            If Rectangular_Section.d1.Text = "Choose 2 points" Then
                                Rectangular_Section.d1.Text = Math.Sqrt((dist_x1 - clicked_x) ^ 2 + (dist_y1 - clicked_y) ^ 2)
                            ElseIf Rectangular_Section.d2.Text = "Choose 2 points" Then
                                Rectangular_Section.d2.Text = Math.Sqrt((dist_x1 - clicked_x) ^ 2 + (dist_y1 - clicked_y) ^ 2)
                            End If



                            Me.Enabled = 0
                            Me.TopMost = 1
                            Rectangular_Section.Enabled = 1
                            Rectangular_Section.Show()
                            Rectangular_Section.TopMost = 1
                            Rectangular_Section.BringToFront()
                        Else
                            ' Both Distance_Query points are written in the same scientific format
                            ' as the first one.
                            Distance_Query.dist_x2.Text = Format(clicked_x, "0.000e+0")
                            Distance_Query.dist_y2.Text = Format(clicked_y, "0.000e+0")


                            Me.Enabled = 0
                            Me.TopMost = 1
                            Distance_Query.Enabled = 1
                            Distance_Query.Show()
                            Distance_Query.TopMost = 1
                            Distance_Query.BringToFront()

                            ' The deltas and distance are computed with Val from the rounded text,
                            ' not from the raw values. For example, x from "1.000e+0" to
                            ' "4.000e+0" and y from "1.000e+0" to "5.000e+0" give deltas 3 and 4
                            ' and a distance of "5.000e+0".
                            Distance_Query.dist_delta_x.Text = Format(Math.Abs(Val(Distance_Query.dist_x2.Text) - Val(Distance_Query.dist_x1.Text)), "0.000e+0")
                            Distance_Query.dist_delta_y.Text = Format(Math.Abs(Val(Distance_Query.dist_y2.Text) - Val(Distance_Query.dist_y1.Text)), "0.000e+0")
                            Distance_Query.dist_distance.Text = Format(Math.Sqrt(Val(Distance_Query.dist_delta_x.Text) ^ 2 + Val(Distance_Query.dist_delta_y.Text) ^ 2), "0.000e+0")
                        End If

                        make_chart_small()

                        ' Each picked marker is set back to its saved colour and its label is
                        ' cleared, once the result has been written.
                        Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerColor = picked_point_color_1
                        Chart.Series(picked_point_series_1).Points(picked_point_index_1).Label = Nothing
                        Chart.Series(picked_point_series_2).Points(picked_point_index_2).MarkerColor = picked_point_color_2
                        Chart.Series(picked_point_series_2).Points(picked_point_index_2).Label = Nothing
                    End If
                End If

            ElseIf waiting_for_first_angle_point Then
                ' The first angle click stores its point both in the angle_x1 and angle_y1 fields
                ' and as formatted text in Angle_Query.
                Dim test As DataVisualization.Charting.HitTestResult
                test = Chart.HitTest(e.X, e.Y) 'Store the location of the click.

                If test.PointIndex >= 0 Then 'A point is clicked.
                    Dim dx As Single
                    Dim dy As Single
                    Dim clicked_x As Single = test.Series.Points(test.PointIndex).XValue
                    Dim clicked_y As Single = test.Series.Points(test.PointIndex).YValues(0)
                    Dim mouse_chart_x As Single
                    Dim mouse_chart_y As Single
                    mouse_chart_x = Chart.ChartAreas("ChartArea1").AxisX.PixelPositionToValue(e.X)
                    mouse_chart_y = Chart.ChartAreas("ChartArea1").AxisY.PixelPositionToValue(e.Y)
                    dx = mouse_chart_x - clicked_x
                    dy = mouse_chart_y - clicked_y
                    Dim dist As Single
                    dist = Math.Sqrt((dx) ^ 2 + (dy) ^ 2)

                    Dim total_x_space As Double
                    total_x_space = Chart.ChartAreas("ChartArea1").AxisX.Maximum - Chart.ChartAreas("ChartArea1").AxisX.Minimum

                    Dim fractional_difference As Double = 0.02
                    If dist / total_x_space < fractional_difference Then
                        picked_point_index_1 = test.PointIndex
                        picked_point_series_1 = test.Series.Name
                        picked_point_color_1 = test.Series.Points(test.PointIndex).MarkerColor

                        test.Series.Points(test.PointIndex).MarkerColor = Color.Pink
                        test.Series.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, 0)
                        test.Series.Points(test.PointIndex).Label = "Point 1"
                        test.Series.Points(test.PointIndex).LabelBackColor = Color.White
                        test.Series.Points(test.PointIndex).LabelBorderColor = Color.Black

                        ' The angle is later computed from these full-precision fields, not from
                        ' the rounded text in the dialog.
                        angle_x1 = clicked_x
                        angle_y1 = clicked_y
                        Angle_Query.angle_x1.Text = Format(clicked_x, "0.000e+0")
                        Angle_Query.angle_y1.Text = Format(clicked_y, "0.000e+0")

                        waiting_for_first_angle_point = False
                        waiting_for_second_angle_point = True

                    End If
                End If

            ElseIf waiting_for_second_angle_point Then
                ' The second angle point is picked the same way, highlighted as "Point 2", and
                ' then the flag moves on to the third click.
                Dim test As DataVisualization.Charting.HitTestResult
                test = Chart.HitTest(e.X, e.Y) 'Store the location of the click.
                If test.PointIndex >= 0 Then 'A point is clicked.
                    Dim dx As Single
                    Dim dy As Single
                    Dim clicked_x As Single = test.Series.Points(test.PointIndex).XValue
                    Dim clicked_y As Single = test.Series.Points(test.PointIndex).YValues(0)
                    Dim mouse_chart_x As Single
                    Dim mouse_chart_y As Single
                    mouse_chart_x = Chart.ChartAreas("ChartArea1").AxisX.PixelPositionToValue(e.X)
                    mouse_chart_y = Chart.ChartAreas("ChartArea1").AxisY.PixelPositionToValue(e.Y)
                    dx = mouse_chart_x - clicked_x
                    dy = mouse_chart_y - clicked_y
                    Dim dist As Single
                    dist = Math.Sqrt((dx) ^ 2 + (dy) ^ 2)

                    Dim total_x_space As Double
                    total_x_space = Chart.ChartAreas("ChartArea1").AxisX.Maximum - Chart.ChartAreas("ChartArea1").AxisX.Minimum

                    Dim fractional_difference As Double = 0.02
                    If dist / total_x_space < fractional_difference Then
                        picked_point_index_2 = test.PointIndex
                        picked_point_series_2 = test.Series.Name
                        picked_point_color_2 = test.Series.Points(test.PointIndex).MarkerColor

                        test.Series.Points(test.PointIndex).MarkerColor = Color.Pink
                        test.Series.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, 0)
                        test.Series.Points(test.PointIndex).Label = "Point 2"
                        test.Series.Points(test.PointIndex).LabelBackColor = Color.White
                        test.Series.Points(test.PointIndex).LabelBorderColor = Color.Black

                        Angle_Query.angle_x2.Text = Format(clicked_x, "0.000e+0")
                        Angle_Query.angle_y2.Text = Format(clicked_y, "0.000e+0")

                        angle_x2 = clicked_x
                        angle_y2 = clicked_y

                        waiting_for_second_angle_point = False
                        waiting_for_third_angle_point = True
                    End If
                End If

            ElseIf waiting_for_third_angle_point Then
                ' The third click completes the angle. It brings up the dialog and restores all
                ' three highlighted markers.
                Dim test As DataVisualization.Charting.HitTestResult
                test = Chart.HitTest(e.X, e.Y) 'Store the location of the click.
                If test.PointIndex >= 0 Then 'A point is clicked.
                    Dim dx As Single
                    Dim dy As Single
                    Dim clicked_x As Single = test.Series.Points(test.PointIndex).XValue
                    Dim clicked_y As Single = test.Series.Points(test.PointIndex).YValues(0)
                    Dim mouse_chart_x As Single
                    Dim mouse_chart_y As Single
                    mouse_chart_x = Chart.ChartAreas("ChartArea1").AxisX.PixelPositionToValue(e.X)
                    mouse_chart_y = Chart.ChartAreas("ChartArea1").AxisY.PixelPositionToValue(e.Y)
                    dx = mouse_chart_x - clicked_x
                    dy = mouse_chart_y - clicked_y
                    Dim dist As Single
                    dist = Math.Sqrt((dx) ^ 2 + (dy) ^ 2)

                    Dim total_x_space As Double
                    total_x_space = Chart.ChartAreas("ChartArea1").AxisX.Maximum - Chart.ChartAreas("ChartArea1").AxisX.Minimum

                    Dim fractional_difference As Double = 0.02
                    If dist / total_x_space < fractional_difference Then
                        picked_point_index_3 = test.PointIndex
                        picked_point_series_3 = test.Series.Name
                        picked_point_color_3 = test.Series.Points(test.PointIndex).MarkerColor

                        test.Series.Points(test.PointIndex).MarkerColor = Color.Pink
                        test.Series.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, 0)
                        test.Series.Points(test.PointIndex).Label = "Point 3"
                        test.Series.Points(test.PointIndex).LabelBackColor = Color.White
                        test.Series.Points(test.PointIndex).LabelBorderColor = Color.Black

                        angle_x3 = clicked_x
                        angle_y3 = clicked_y
                        Angle_Query.angle_x3.Text = Format(clicked_x, "0.000e+0")
                        Angle_Query.angle_y3.Text = Format(clicked_y, "0.000e+0")

                        Me.Refresh()
                        Threading.Thread.Sleep(700)

                        waiting_for_third_angle_point = False

                        ' When Modify_Shapes is visible, the angle goes into its rotate_theta box.
                        ' Otherwise Angle_Query is shown and its angle_angle box is filled.
                        If Modify_Shapes.Visible Then
                            Me.Enabled = 0
                            Me.TopMost = 1
                            Modify_Shapes.Enabled = 1
                            Modify_Shapes.TopMost = 1
                            Modify_Shapes.BringToFront()

                            ' The value from GetAngle on the three stored points is passed through
                            ' degrees and Math.Abs, so the shown angle is never negative and has
                            ' one decimal place.
                            Modify_Shapes.rotate_theta.Text = Format(Math.Abs(degrees(GetAngle(angle_x1, angle_y1, angle_x2, angle_y2, angle_x3, angle_y3))), "0.0")
                        Else
                            Me.Enabled = 0
                            Me.TopMost = 1
                            Angle_Query.Show()
                            Query.TopMost = 1
                            Angle_Query.Enabled = 1
                            Angle_Query.TopMost = 1
                            Angle_Query.BringToFront()

                            Angle_Query.angle_angle.Text = Format(Math.Abs(degrees(GetAngle(angle_x1, angle_y1, angle_x2, angle_y2, angle_x3, angle_y3))), "0.0")
                        End If

                        make_chart_small()

                        ' The markers are restored in the order 1, 2, 3, so if the same point was
                        ' picked more than once, the last restore decides its final colour.
                        Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerColor = picked_point_color_1
                        Chart.Series(picked_point_series_1).Points(picked_point_index_1).Label = Nothing
                        Chart.Series(picked_point_series_2).Points(picked_point_index_2).MarkerColor = picked_point_color_2
                        Chart.Series(picked_point_series_2).Points(picked_point_index_2).Label = Nothing
                        Chart.Series(picked_point_series_3).Points(picked_point_index_3).MarkerColor = picked_point_color_3
                        Chart.Series(picked_point_series_3).Points(picked_point_index_3).Label = Nothing
                    End If
                End If


            ElseIf waiting_for_shape_x_y_point Then
                ' Shape-point mode takes one click. It sends the coordinates to the Modify_Shapes
                ' rotate or flip centre, to Stress_Query, or to the shape coordinate boxes on any
                ' other open form.
                Dim test As DataVisualization.Charting.HitTestResult
                test = Chart.HitTest(e.X, e.Y) 'Store the location of the click.

                If test.PointIndex >= 0 Then 'A point is clicked.
                    Dim dx As Single
                    Dim dy As Single
                    Dim clicked_x As Single = test.Series.Points(test.PointIndex).XValue
                    Dim clicked_y As Single = test.Series.Points(test.PointIndex).YValues(0)
                    Dim mouse_chart_x As Single
                    Dim mouse_chart_y As Single
                    mouse_chart_x = Chart.ChartAreas("ChartArea1").AxisX.PixelPositionToValue(e.X)
                    mouse_chart_y = Chart.ChartAreas("ChartArea1").AxisY.PixelPositionToValue(e.Y)
                    dx = mouse_chart_x - clicked_x
                    dy = mouse_chart_y - clicked_y
                    Dim dist As Single
                    dist = Math.Sqrt((dx) ^ 2 + (dy) ^ 2)

                    Dim total_x_space As Double
                    total_x_space = Chart.ChartAreas("ChartArea1").AxisX.Maximum - Chart.ChartAreas("ChartArea1").AxisX.Minimum

                    Dim fractional_difference As Double = 0.02
                    If dist / total_x_space < fractional_difference Then

                        picked_point_index_1 = test.PointIndex
                        picked_point_series_1 = test.Series.Name
                        picked_point_color_1 = test.Series.Points(test.PointIndex).MarkerColor

                        test.Series.Points(test.PointIndex).MarkerColor = Color.Pink
                        test.Series.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, 0)
                        test.Series.Points(test.PointIndex).Label = "Selected"
                        test.Series.Points(test.PointIndex).LabelBackColor = Color.White
                        test.Series.Points(test.PointIndex).LabelBorderColor = Color.Black

                        If Stress_Query.Visible = True Then
                            ' In Stress_Query mode the picked marker is enlarged to size 15 so it
                            ' stands out among the contour markers. It is set back to
                            ' small_contour_marker_size at the end.
                            test.Series.Points(test.PointIndex).MarkerSize = 15
                        End If

                        Me.Refresh()
                        Threading.Thread.Sleep(700)

                        If Modify_Shapes.Visible Then
                            If Modify_Shapes.Modify_Tab.SelectedTab.Name = "Rotate_Tab" Then
                                Modify_Shapes.rotate_x.Text = clicked_x
                                Modify_Shapes.rotate_y.Text = clicked_y
                            ElseIf Modify_Shapes.Modify_Tab.SelectedTab.Name = "Flip_Tab" Then
                                Modify_Shapes.flip_x.Text = clicked_x
                                Modify_Shapes.flip_y.Text = clicked_y
                            End If

                            Me.Enabled = 0
                            Me.TopMost = 1
                            Modify_Shapes.TopMost = 1
                            Modify_Shapes.BringToFront()
                            Modify_Shapes.Enabled = 1
                        ElseIf Stress_Query.Visible Then

                            ' Large_Panel is brought forward while the chart is shrunk, the
                            ' contour markers are resized and the range panels are moved. It is
                            ' hidden again once the layout is done.
                            Chart.Focus()
                            Large_Panel.BringToFront()
                            Large_Panel.Show()
                            Plot_Label.Location = New Point(377, 100)
                            make_chart_small()


                            ' Only the active contour series, either sigzz or epszz, has its
                            ' markers resized between the big and small sizes.
                            If sigzz_toggle Then
                                resize_contour_markers("sigzz", big_contour_marker_size, small_contour_marker_size)
                            ElseIf epszz_toggle Then
                                resize_contour_markers("epszz", big_contour_marker_size, small_contour_marker_size)
                            End If

                            Me.Refresh()


                            ' The range legend and its nine panels all move 210 pixels left and
                            ' 110 pixels up together, so they keep their positions relative to
                            ' each other. This only happens when the range is not hidden.
                            If range_hidden = False Then
                                hide_range()
                                Range.Left = Range.Left - 210
                                Range.Top = Range.Top - 110
                                range_panel_1.Left = range_panel_1.Left - 210
                                range_panel_2.Left = range_panel_2.Left - 210
                                range_panel_3.Left = range_panel_3.Left - 210
                                range_panel_4.Left = range_panel_4.Left - 210
                                range_panel_5.Left = range_panel_5.Left - 210
                                range_panel_6.Left = range_panel_6.Left - 210
                                range_panel_7.Left = range_panel_7.Left - 210
                                range_panel_8.Left = range_panel_8.Left - 210
                                range_panel_9.Left = range_panel_9.Left - 210
                                range_panel_1.Top = range_panel_1.Top - 110
                                range_panel_2.Top = range_panel_2.Top - 110
                                range_panel_3.Top = range_panel_3.Top - 110
                                range_panel_4.Top = range_panel_4.Top - 110
                                range_panel_5.Top = range_panel_5.Top - 110
                                range_panel_6.Top = range_panel_6.Top - 110
                                range_panel_7.Top = range_panel_7.Top - 110
                                range_panel_8.Top = range_panel_8.Top - 110
                                range_panel_9.Top = range_panel_9.Top - 110

                                show_range()
                            End If

                            Large_Panel.Hide()
                            Me.Refresh()

                            ' The query point is written before the calculate button is clicked
                            ' through code, which runs its click handler as if the user had
                            ' pressed it.
                            Stress_Query.query_x.Text = clicked_x
                            Stress_Query.query_y.Text = clicked_y

                            Me.Enabled = 0
                            Me.TopMost = 1
                            Stress_Query.TopMost = 1
                            Stress_Query.BringToFront()
                            Stress_Query.Enabled = 1
                            Stress_Query.query_calculate.PerformClick()

                        Else
                            ' Every other open form is raised and enabled through late binding on
                            ' Object. The Name comparison and the Controls loop are resolved at
                            ' run time.
                            For Each q As Object In My.Application.OpenForms
                                If q.Name <> "Mad_Propz" Then
                                    Me.Enabled = 0
                                    Me.TopMost = 1
                                    q.TopMost = 1
                                    q.BringToFront()

                                    q.enabled = 1

                                    ' Only the direct child controls of each form are searched. A
                                    ' shape_x1, shape_y1, shape_x2 or shape_y2 box is filled only
                                    ' while it still shows the placeholder "Choose chart point".
                                    For Each c In q.Controls
                                        If c.name = "shape_x1" And c.text = "Choose chart point" Then
                                            c.text = clicked_x
                                        ElseIf c.name = "shape_y1" And c.text = "Choose chart point" Then
                                            c.text = clicked_y
                                        ElseIf c.name = "shape_x2" And c.text = "Choose chart point" Then
                                            c.text = clicked_x
                                        ElseIf c.name = "shape_y2" And c.text = "Choose chart point" Then
                                            c.text = clicked_y
                                        End If
                                    Next

                                End If

                            Next
                        End If

                        ' The flag is cleared after the data has been handed off, so later clicks
                        ' no longer fill shape coordinates.
                        waiting_for_shape_x_y_point = False

                        make_chart_small()

                        Chart.Series(picked_point_series_1).Points(picked_point_index_1).MarkerColor = picked_point_color_1
                        Chart.Series(picked_point_series_1).Points(picked_point_index_1).Label = Nothing

                        ' The max/min display is shown again for Stress_Query unless the user has
                        ' hidden it.
                        If Stress_Query.Visible And max_min_hidden = False Then
                            show_max_min()
                        End If

                        If Stress_Query.Visible Then
                            ' The enlarged marker is set back to the normal contour marker size.
                            test.Series.Points(test.PointIndex).MarkerSize = small_contour_marker_size
                        End If

                    End If
                End If
            End If
        Else
            ' For a right click, the shape under the cursor is found so the context menu can name
            ' it.
            Dim test As DataVisualization.Charting.HitTestResult
            test = Chart.HitTest(e.X, e.Y) 'Store the location of the click.

            ' Right clicks are ignored while cover_panel is visible or when no data point is under
            ' the cursor.
            If test.PointIndex >= 0 And cover_panel.Visible = False Then
                Dim series_name As String = test.Series.Name

                ' Centroid, principal-axis, contour and coordinate-axes series are not shapes and get no menu.
                If series_name <> "centroid" And series_name <> "centroids" And series_name <> "prin1" And series_name <> "prin2" And series_name <> "sigzz" And series_name <> "epszz" And series_name <> "coord_sys" Then
                    ' A fill series is mapped to its shape name by removing the five-character
                    ' suffix. For example, "web_fill" becomes "web".
                    If Strings.Right(series_name, 5) = "_fill" Then
                        series_name = Strings.Left(series_name, Len(series_name) - 5)
                    End If

                    ' The shape name is kept in a form field so it is still available after this
                    ' click returns.
                    rightmenu_shape_name = series_name

                    ' The first menu item shows which shape the menu applies to.
                    RightClickMenu.Items(0).Text = "Shape '" & series_name & "'"

                    ' The menu opens at the click position, given in Chart coordinates.
                    RightClickMenu.Show(Chart, e.Location)
                End If
            End If

        End If

    End Sub

End Class
