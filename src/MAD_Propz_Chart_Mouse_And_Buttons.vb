' Handles mouse input on the section chart and the click handlers of the main form's toolbar
' buttons. While stress or strain contours are posted, hovering over or clicking a point of a
' contour series shows the value stored for that point. A point inside a shape's outline instead
' shows a value worked out from the section centroid, the moments of inertia and the loads. While
' region points are being picked, the mouse drags the newest region point and a double-click ends
' the pick; otherwise a double-click recentres the axes on the cursor. All of this reads shared
' globals (sect_props, sect_loads, the toggles and the region counters) that other code must fill
' first, and most buttons open their dialog only when no other form is open.
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System
Imports System.IO
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Imports MAD_Propz.Global_Variables
Imports MAD_Propz.Section_Stresses
Partial Public Class MAD_Propz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the whole-section properties and loads again on every move, then picks one of three
    ''' modes by flag; sigzz_toggle is tested first, so it wins if both contour toggles are set.
    ''' </summary>
    Private Sub Chart_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseMove
        Dim hit As System.Windows.Forms.DataVisualization.Charting.HitTestResult

        Dim X_adj As Double
        Dim Y_adj As Double

        Dim X_point As Double
        Dim Y_point As Double
        Dim X_area As Double
        Dim Y_area As Double

        Dim shape_index As Integer = nul

        Dim Izz As Double
        Dim Iyy As Double
        Dim Iyz As Double
        Dim Area As Double
        Dim Moment_X As Double
        Dim Moment_Y As Double
        Dim shape_stress As Double
        Dim Axial As Double
        Dim shape_modulus As Double
        Dim stress As Double

        ' Row 0 of sect_props holds whole-section values: columns 2 and 3 the centroid, 7 the
        ' area, 8 to 10 the inertias. Shape rows start at 1, and column 0 of a shape row is read
        ' below as that shape's modulus.
        Izz = sect_props(0, 8)
        Iyy = sect_props(0, 9)
        Iyz = sect_props(0, 10)
        Area = sect_props(0, 7)
        X_area = sect_props(0, 2)
        Y_area = sect_props(0, 3)
        Axial = sect_loads(3)
        Moment_X = sect_loads(4)
        Moment_Y = sect_loads(5)

        If sigzz_toggle Then

            hit = Chart.HitTest(e.X, e.Y)

            ' HitTest reports -1 when the cursor is over no data point, and this test also treats
            ' index 0 as a miss, so the tip is hidden in both cases.
            If hit.PointIndex > 0 Then
                ' Pixel-to-value conversion puts the cursor in chart units, the same units as the
                ' centroid read from sect_props.
                X_point = Chart.ChartAreas("ChartArea1").AxisX.PixelPositionToValue(e.X)
                Y_point = Chart.ChartAreas("ChartArea1").AxisY.PixelPositionToValue(e.Y)

                ' Over the contour series itself, the tip shows the precomputed value and
                ' coordinates stored at the hit point's index rather than a fresh calculation.
                If hit.Series.Name = "sigzz" Then

                    ' The 16-pixel offset places the tip below and to the right of the cursor.
                    Area_Tip.Show("sig_zz=" & Format(sigzz(hit.PointIndex), "0.000e+0") & vbCrLf & "x=" & Format(sigzz_xcoord(hit.PointIndex), "0.000e+0") & ", y=" & Format(sigzz_ycoord(hit.PointIndex), "0.000e+0"), Chart, New Point(e.X + 16, e.Y + 16))

                ElseIf Not hit.Series.Name = "prin1" And Not hit.Series.Name = "prin2" And Not hit.Series.Name = "centroid" And Not hit.Series.Name = "local_centroids" And Not hit.Series.Name = "coord_sys" Then

                    ' Linear search for the shape whose name matches the hit series. With no
                    ' match, the loop ends with shape_index one past num_shapes, and the Nothing
                    ' check on that slot below decides what happens.
                    For shape_index = 1 To num_shapes
                        If shape_names(shape_index) = hit.Series.Name Then
                            Exit For
                        End If
                    Next

                    ' Offsets are centroid minus cursor, so a point above and to the right of the
                    ' centroid gives negative offsets; the signs in the formula below are written
                    ' for this direction.
                    X_adj = X_area - X_point
                    Y_adj = Y_area - Y_point


                    shape_modulus = sect_props(shape_index, 0)

                    ' With D = Izz*Iyy - Iyz^2, the X offset is weighted by (My*Izz + Mx*Iyz)/D
                    ' and the Y offset by -(Mx*Iyy + My*Iyz)/D. Their sum is multiplied by 1000,
                    ' Axial*1000/Area is added, and the whole is scaled by Stress_Adj. Example:
                    ' Izz=2, Iyy=4, Iyz=0, Mx=2, My=0, Axial=0, and a point 3 above the centroid
                    ' gives Y_adj=-3, a term of 3, and stress 3000*Stress_Adj. A zero D or Area
                    ' gives an infinite or NaN result.
                    stress = Stress_Adj * (((-((-Moment_Y * Izz - Moment_X * Iyz) / (Izz * Iyy - Iyz ^ 2)) * X_adj) - ((Moment_X * Iyy + Moment_Y * Iyz) / (Izz * Iyy - Iyz ^ 2)) * Y_adj) * 1000 + (Axial * 1000) / Area)

                    ' The shape's modulus scales the stress, and the /1000 undoes the *1000
                    ' above. For example, stress 2000 with shape_modulus 0.5 gives 1.
                    shape_stress = stress * shape_modulus / 1000

                    ' A tip appears only when the shape slot holds a name and the cursor lies
                    ' inside the chart series of that name; outside the outline, any earlier tip
                    ' is hidden.
                    If Not shape_names(shape_index) = Nothing Then
                        If Point_in_Chart_Polygon(X_point, Y_point, Chart.Series(shape_names(shape_index))) Then

                            Area_Tip.Show("sig_zz=" & Format(shape_stress, "0.000e+0") & vbCrLf & "x=" & Format(X_point, "0.000e+0") & ", y=" & Format(Y_point, "0.000e+0"), Chart, New Point(e.X + 16, e.Y + 16))

                        Else
                            Area_Tip.Hide(Chart)
                        End If
                    End If

                End If ' end skip over series.name = "prin1" or "prin2"
            Else
                Area_Tip.Hide(Chart)
            End If 'end if hit.pointindex > 0...
        ElseIf epszz_toggle Then

            hit = Chart.HitTest(e.X, e.Y)

            If hit.PointIndex > 0 Then
                X_point = Chart.ChartAreas("ChartArea1").AxisX.PixelPositionToValue(e.X)
                Y_point = Chart.ChartAreas("ChartArea1").AxisY.PixelPositionToValue(e.Y)

                ' Strain mode follows the stress branch but reads the epszz arrays for points on
                ' the strain contour series.
                If hit.Series.Name = "epszz" Then

                    Area_Tip.Show("eps_zz=" & Format(epszz(hit.PointIndex), "0.000e+0") & vbCrLf & "x=" & Format(epszz_xcoord(hit.PointIndex), "0.000e+0") & ", y=" & Format(epszz_ycoord(hit.PointIndex), "0.000e+0"), Chart, New Point(e.X + 16, e.Y + 16))

                ElseIf Not hit.Series.Name = "prin1" And Not hit.Series.Name = "prin2" And Not hit.Series.Name = "centroid" And Not hit.Series.Name = "local_centroids" And Not hit.Series.Name = "coord_sys" Then

                    For shape_index = 1 To num_shapes
                        If shape_names(shape_index) = hit.Series.Name Then
                            Exit For
                        End If
                    Next

                    X_adj = X_area - X_point
                    Y_adj = Y_area - Y_point


                    shape_modulus = sect_props(shape_index, 0)

                    ' Same formula as the stress branch; this branch's tip displays stress rather
                    ' than shape_stress.
                    stress = Stress_Adj * (((-((-Moment_Y * Izz - Moment_X * Iyz) / (Izz * Iyy - Iyz ^ 2)) * X_adj) - ((Moment_X * Iyy + Moment_Y * Iyz) / (Izz * Iyy - Iyz ^ 2)) * Y_adj) * 1000 + (Axial * 1000) / Area)

                    shape_stress = stress * shape_modulus / 1000

                    If Not shape_names(shape_index) = Nothing Then
                        If Point_in_Chart_Polygon(X_point, Y_point, Chart.Series(shape_names(shape_index))) Then

                            Area_Tip.Show("eps_zz=" & Format(stress, "0.000e+0") & vbCrLf & "x=" & Format(X_point, "0.000e+0") & ", y=" & Format(Y_point, "0.000e+0"), Chart, New Point(e.X + 16, e.Y + 16))

                        Else
                            Area_Tip.Hide(Chart)
                        End If
                    End If

                End If 'end skip over series.name = "prin1" or "prin2"
            Else
                Area_Tip.Hide(Chart)
            End If 'end if hit.pointindex > 0...

        ElseIf waiting_for_region_points Then

            hit = Chart.HitTest(e.X, e.Y)

            X_point = Chart.ChartAreas("ChartArea1").AxisX.PixelPositionToValue(e.X)
            Y_point = Chart.ChartAreas("ChartArea1").AxisY.PixelPositionToValue(e.Y)

            ' While picking, the point at index num_region_points follows the cursor, so the
            ' region series must already hold more than num_region_points points. Nothing moves
            ' until the first point is counted.
            If num_region_points > 0 Then
                Chart.Series("region").Points(num_region_points).XValue = X_point
                Chart.Series("region").Points(num_region_points).YValues(0) = Y_point
            End If
        End If 'end stresses are being displayed
    End Sub

    ''' <summary>
    ''' Leaving the chart hides any tip and repaints the form so no tip is left drawn.
    ''' </summary>
    Private Sub Chart_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart.MouseLeave
        Area_Tip.Hide(Chart)
        Refresh()
    End Sub

    ''' <summary>
    ''' The click works like the hover handler, but the tip appears at the clicked point and
    ''' shows the computed value for the clicked shape. The tip is given its point: Mono ties a
    ''' tip shown without one to the chart, and from then on hides the hover tip after each move.
    ''' </summary>
    Private Sub Chart_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseClick
        Dim hit As System.Windows.Forms.DataVisualization.Charting.HitTestResult

        Dim X_adj As Double
        Dim Y_adj As Double

        Dim X_point As Double
        Dim Y_point As Double
        Dim X_area As Double
        Dim Y_area As Double

        Dim shape_index As Integer = nul

        Dim Izz As Double
        Dim Iyy As Double
        Dim Iyz As Double
        Dim Area As Double
        Dim Moment_X As Double
        Dim Moment_Y As Double
        Dim shape_stress As Double
        Dim Axial As Double
        Dim shape_modulus As Double
        Dim stress As Double

        Izz = sect_props(0, 8)
        Iyy = sect_props(0, 9)
        Iyz = sect_props(0, 10)
        Area = sect_props(0, 7)
        X_area = sect_props(0, 2)
        Y_area = sect_props(0, 3)
        Axial = sect_loads(3)
        Moment_X = sect_loads(4)
        Moment_Y = sect_loads(5)

        If sigzz_toggle Then

            hit = Chart.HitTest(e.X, e.Y)

            ' Unlike hovering, the cursor position is converted only in the shape branch, since
            ' the contour-series tip here shows no coordinates.
            If hit.PointIndex > 0 Then
                If hit.Series.Name = "sigzz" Then

                    ' e.Location anchors the tip at the clicked pixel instead of offsetting it.
                    Area_Tip.Show("   sig_zz=" & Format(sigzz(hit.PointIndex), "0.000e+0"), Chart, e.Location)

                ElseIf Not hit.Series.Name = "prin1" And Not hit.Series.Name = "prin2" And Not hit.Series.Name = "centroid" And Not hit.Series.Name = "local_centroids" And Not hit.Series.Name = "coord_sys" Then
                    X_point = Chart.ChartAreas("ChartArea1").AxisX.PixelPositionToValue(e.X)
                    Y_point = Chart.ChartAreas("ChartArea1").AxisY.PixelPositionToValue(e.Y)

                    For shape_index = 1 To num_shapes
                        If shape_names(shape_index) = hit.Series.Name Then
                            Exit For
                        End If
                    Next

                    X_adj = X_area - X_point
                    Y_adj = Y_area - Y_point


                    shape_modulus = sect_props(shape_index, 0)

                    stress = Stress_Adj * (((-((-Moment_Y * Izz - Moment_X * Iyz) / (Izz * Iyy - Iyz ^ 2)) * X_adj) - ((Moment_X * Iyy + Moment_Y * Iyz) / (Izz * Iyy - Iyz ^ 2)) * Y_adj) * 1000 + (Axial * 1000) / Area)

                    shape_stress = stress * shape_modulus / 1000

                    If Not shape_names(shape_index) = Nothing Then
                        If Point_in_Chart_Polygon(X_point, Y_point, Chart.Series(shape_names(shape_index))) Then

                            ' Shows shape_stress, the stress scaled by the shape's modulus, not the
                            ' raw stress.
                            Area_Tip.Show("   sig_zz=" & Format(shape_stress, "0.000e+0"), Chart, e.Location)

                        Else
                            Area_Tip.Hide(Chart)
                        End If
                    End If

                End If ' end skip over series.name = "prin1" or "prin2"
            Else
                Area_Tip.Hide(Chart)
            End If 'end if hit.pointindex > 0... 
        ElseIf epszz_toggle Then

            hit = Chart.HitTest(e.X, e.Y)

            If hit.PointIndex > 0 Then
                If hit.Series.Name = "epszz" Then

                    ' Clicking a strain contour point shows only its stored value, indexed the
                    ' same way as the hover tip.
                    Area_Tip.Show("   eps_zz=" & Format(epszz(hit.PointIndex), "0.000e+0"), Chart, e.Location)

                ElseIf Not hit.Series.Name = "prin1" And Not hit.Series.Name = "prin2" And Not hit.Series.Name = "centroid" And Not hit.Series.Name = "local_centroids" And Not hit.Series.Name = "coord_sys" Then
                    X_point = Chart.ChartAreas("ChartArea1").AxisX.PixelPositionToValue(e.X)
                    Y_point = Chart.ChartAreas("ChartArea1").AxisY.PixelPositionToValue(e.Y)

                    For shape_index = 1 To num_shapes
                        If shape_names(shape_index) = hit.Series.Name Then
                            Exit For
                        End If
                    Next

                    X_adj = X_area - X_point
                    Y_adj = Y_area - Y_point


                    shape_modulus = sect_props(shape_index, 0)

                    stress = Stress_Adj * (((-((-Moment_Y * Izz - Moment_X * Iyz) / (Izz * Iyy - Iyz ^ 2)) * X_adj) - ((Moment_X * Iyy + Moment_Y * Iyz) / (Izz * Iyy - Iyz ^ 2)) * Y_adj) * 1000 + (Axial * 1000) / Area)

                    shape_stress = stress * shape_modulus / 1000

                    If Not shape_names(shape_index) = Nothing Then
                        If Point_in_Chart_Polygon(X_point, Y_point, Chart.Series(shape_names(shape_index))) Then

                            ' As in the hover strain branch, the unscaled stress is what is
                            ' formatted here.
                            Area_Tip.Show("   eps_zz=" & Format(stress, "0.000e+0"), Chart, e.Location)

                        Else
                            Area_Tip.Hide(Chart)
                        End If
                    End If

                End If 'end skip over series.name = "prin1" or "prin2"
            Else
                Area_Tip.Hide(Chart)
            End If 'end if hit.pointindex > 0...

        ElseIf waiting_for_region_points Then ' do nothing
            'otherwise ignore the click because it isn't needed... yet
        End If 'end stresses are being displayed
    End Sub

    ''' <summary>
    ''' The tip is hidden and the form repainted before either ending region picking or recentring
    ''' the view.
    ''' </summary>
    Private Sub Chart_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseDoubleClick
        Area_Tip.Hide(Chart)
        Refresh()

        Dim hit As System.Windows.Forms.DataVisualization.Charting.HitTestResult

        Dim cur_X_pos As Double
        Dim cur_Y_pos As Double
        Dim Axis_x As Double
        Dim Axis_y As Double
        Dim X_cent_area As Double
        Dim Y_cent_area As Double
        Dim d_from_cent_x As Double
        Dim d_from_cent_y As Double

        ' Clearing the flag first stops later mouse moves from dragging a region point.
        If waiting_for_region_points Then

            waiting_for_region_points = False

            ' The main form shrinks its chart and is disabled while the dialog that asked for the
            ' region takes over; TopMost keeps it above other windows meanwhile.
            make_chart_small()
            Enabled = False
            TopMost = True

            If Shape_Loading_Query.Visible Then
                ' For the loading dialog, the picked region goes to Calc_Region_Loading, and the
                ' dialog is then re-enabled and raised above the main form and Query.
                Calc_Region_Loading()
                Shape_Loading_Query.Enabled = False
                Shape_Loading_Query.TopMost = True
                Query.TopMost = True
                Shape_Loading_Query.Enabled = True
                Shape_Loading_Query.TopMost = True
                Shape_Loading_Query.BringToFront()
            ElseIf Polygon__Shape.Visible Then

                Polygon__Shape.Enabled = True
                Polygon__Shape.TopMost = True
                Polygon__Shape.BringToFront()
                ' For the polygon dialog, the point table is emptied and rebuilt from the picked
                ' points.
                Polygon__Shape.points_table.Rows.Clear()

                ' The last point's coordinates are copied onto the one before it, and the last
                ' point is then removed, so the two trailing points collapse into one at the final
                ' position. Example: points A, B, C become A, then B at C's place. This needs at
                ' least two points in the series.
                Chart.Series("region").Points(Chart.Series("region").Points.Count - 2).XValue = Chart.Series("region").Points(Chart.Series("region").Points.Count - 1).XValue

                Chart.Series("region").Points(Chart.Series("region").Points.Count - 2).YValues(0) = Chart.Series("region").Points(Chart.Series("region").Points.Count - 1).YValues(0)

                Chart.Series("region").Points.RemoveAt(Chart.Series("region").Points.Count - 1)

                ' Rows are numbered from 1 in column 0, with X and Y in columns 1 and 2; a row's
                ' index is one less than its point number.
                For row = 1 To Chart.Series("region").Points.Count
                    Polygon__Shape.points_table.Rows.Add()

                    Polygon__Shape.points_table.Rows(row - 1).Cells(0).Value = row
                    Polygon__Shape.points_table.Rows(row - 1).Cells(1).Value = Chart.Series("region").Points(row - 1).XValue
                    Polygon__Shape.points_table.Rows(row - 1).Cells(2).Value = Chart.Series("region").Points(row - 1).YValues(0)
                Next

                ' Clearing the series and resetting the counter means the next pick starts with no
                ' points.
                Chart.Series("region").Points.Clear()

                num_region_points = nul
            End If
        ElseIf cover_panel.Visible Then
            hit = Chart.HitTest(e.X, e.Y)

            cur_X_pos = Chart.ChartAreas("ChartArea1").AxisX.PixelPositionToValue(e.X)
            cur_Y_pos = Chart.ChartAreas("ChartArea1").AxisY.PixelPositionToValue(e.Y)

            ' The span of each axis gives the midpoint of the current view.
            Axis_x = Abs(Chart.ChartAreas("ChartArea1").AxisX.Minimum - Chart.ChartAreas("ChartArea1").AxisX.Maximum)
            Axis_y = Abs(Chart.ChartAreas("ChartArea1").AxisY.Minimum - Chart.ChartAreas("ChartArea1").AxisY.Maximum)

            X_cent_area = Chart.ChartAreas("ChartArea1").AxisX.Minimum + 0.5 * Axis_x
            Y_cent_area = Chart.ChartAreas("ChartArea1").AxisY.Minimum + 0.5 * Axis_y

            ' The shift from the view centre to the cursor is added to both ends of each axis.
            ' Example: an X axis from 0 to 10 has centre 5, so a double-click at 8 gives a shift
            ' of 3 and the axis becomes 3 to 13.
            d_from_cent_x = cur_X_pos - X_cent_area
            d_from_cent_y = cur_Y_pos - Y_cent_area

            Chart.ChartAreas("ChartArea1").AxisX.Minimum = Chart.ChartAreas("ChartArea1").AxisX.Minimum + d_from_cent_x
            Chart.ChartAreas("ChartArea1").AxisX.Maximum = Chart.ChartAreas("ChartArea1").AxisX.Maximum + d_from_cent_x
            Chart.ChartAreas("ChartArea1").AxisY.Minimum = Chart.ChartAreas("ChartArea1").AxisY.Minimum + d_from_cent_y
            Chart.ChartAreas("ChartArea1").AxisY.Maximum = Chart.ChartAreas("ChartArea1").AxisY.Maximum + d_from_cent_y

            ' The coordinate-system overlay is redrawn after the shift.
            If coord_sys_toggle Then
                update_coord_sys()
            End If

            ' The flag is cleared before toggle_principal runs, so that call sees the principal
            ' axes as off.
            If principal_toggle Then
                principal_toggle = False
                toggle_principal()
            End If
        End If
    End Sub

    Private Sub Chart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart.Click
    End Sub

    Private Sub Chart_MouseDown_1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseDown

    End Sub

    ''' <summary>
    ''' The delete dialog opens only when this is the sole open form and at least one shape exists.
    ''' </summary>
    Private Sub Delete_Shapes_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete_Shapes_Button.Click

        Chart.Focus()


        ' OpenForms includes this form, so a count under 2 means no other dialog is open, which
        ' limits the user to one dialog at a time.
        If Application.OpenForms.Count < 2 Then

            If num_shapes = nul Then
                MsgBox("Please add a shape to the section first.", vbExclamation)
            Else
                Delete_Shapes.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike delete, the modify dialog opens without checking that any shape exists.
    ''' </summary>
    Private Sub Edit_Shapes_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Modify_Shapes_Button.Click

        Chart.Focus()


        If Application.OpenForms.Count < 2 Then

            Modify_Shapes.Show()
        End If
    End Sub

    ''' <summary>
    ''' Each shape-creation button opens its dialog under the same single-form rule, with no
    ''' shape-count check.
    ''' </summary>
    Private Sub Rect_Shape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rect_Shape.Click
        If Application.OpenForms.Count < 2 Then

            Rectangular_Section.Show()
        End If
    End Sub

    Private Sub Circle_Shape_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Circle_Shape.Click
        If Application.OpenForms.Count < 2 Then

            Circular_Shape.Show()
        End If
    End Sub

    ''' <summary>
    ''' Opens only when shapes exist and loads have been applied; an empty Vx_value box in
    ''' Loads_row2 is taken to mean no loads.
    ''' </summary>
    Private Sub Threshold_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Threshold_Button.Click
        Chart.Focus()


        If Application.OpenForms.Count < 2 Then
            If num_shapes = nul Then
                MsgBox("Please add a shape to the section first.", vbExclamation)
                Exit Sub
            End If

            If Loads_row2.Controls("Vx_value").Text = "" Then
                MsgBox("Please apply loads to the section first.", vbExclamation)
                Exit Sub
            End If
            Threshold.Show()

        End If
    End Sub

    Private Sub Tri_Shape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tri_Shape.Click
        If Application.OpenForms.Count < 2 Then

            Triangular_Shape.Show()
        End If

    End Sub

    Private Sub Polygon_Shape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Polygon_Shape.Click
        Chart.Focus()


        If Application.OpenForms.Count < 2 Then

            Polygon__Shape.Show()

        End If
    End Sub

    Private Sub Fillet_Shape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fillet_Shape.Click
        If Application.OpenForms.Count < 2 Then

            Fillet__Shape.Show()
        End If
    End Sub

    Private Sub Radius_Shape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radius_Shape.Click
        If Application.OpenForms.Count < 2 Then

            Radius__Shape.Show()
        End If
    End Sub

    Private Sub Angle_Shape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Angle_Shape.Click
        If Application.OpenForms.Count < 2 Then


            Angle__Shape.Show()
        End If
    End Sub

    Private Sub C_Shape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Shape.Click
        If Application.OpenForms.Count < 2 Then

            C__Shape.Show()
        End If
    End Sub

    Private Sub Z_Shape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Z_Shape.Click
        If Application.OpenForms.Count < 2 Then


            Z__Shape.Show()
        End If
    End Sub

    Private Sub T_Shape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Shape.Click
        If Application.OpenForms.Count < 2 Then


            T__Shape.Show()

        End If
    End Sub

    Private Sub I_Shape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles I_Shape.Click
        If Application.OpenForms.Count < 2 Then

            I__Shape.Show()

        End If
    End Sub

    Private Sub Hat_Shape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Hat_Shape.Click
        If Application.OpenForms.Count < 2 Then

            Hat__Shape.Show()

        End If
    End Sub

    Private Sub Channel_Shape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Channel_Shape.Click


        If Application.OpenForms.Count < 2 Then

            Channel__Shape.Show()

        End If
    End Sub

    Private Sub Tube_Shape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tube_Shape.Click


        If Application.OpenForms.Count < 2 Then

            Tube__Shape.Show()
        End If
    End Sub

    ''' <summary>
    ''' Toggles between fill_shapes and clear_fill, with fill_toggle recording which ran last.
    ''' Filling is refused while contours are posted, and this button skips the single-form check.
    ''' </summary>
    Private Sub shape_fill_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_fill_button.Click
        Chart.Focus()
        If num_shapes = nul Then
            MsgBox("Please add a shape to the section first.", vbExclamation)
            Exit Sub
        End If

        If sigzz_toggle = True Or epszz_toggle = True Then
            MsgBox("Cannot fill shapes while stress/strain contours are posted.", vbExclamation)
            Exit Sub
        End If

        If fill_toggle = False Then
            fill_shapes()
            fill_toggle = True
        Else
            clear_fill()
            fill_toggle = False
        End If
    End Sub

    ''' <summary>
    ''' The file dialog starts in the current directory, filters to .shp files with an all-files
    ''' fallback, and clears FileName so no earlier choice is offered.
    ''' </summary>
    Private Sub Import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Import.Click
        Chart.Focus()

        If Application.OpenForms.Count < 2 Then

            OpenFileDialog1.Title = "Please Select a File to Import Shape Data from"
            OpenFileDialog1.FileName = Nothing

            OpenFileDialog1.InitialDirectory = Directory.GetCurrentDirectory
            OpenFileDialog1.Filter = "Shape Files|*.shp|All Files|*.*"

            OpenFileDialog1.ShowDialog()

            ' After the dialog closes, each visible form other than the one named "MAD_Propz" is
            ' brought to the front and made topmost, and this form is made topmost as well.
            For Each open_form As Form In Application.OpenForms
                If open_form.Visible And open_form.Name <> "MAD_Propz" Then
                    open_form.BringToFront()
                    TopMost = True
                    open_form.TopMost = True 'causes window to float on top of all other windows
                End If
            Next open_form

        End If
    End Sub

    ''' <summary>
    ''' Export opens only when at least one shape exists.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Export.Click
        Chart.Focus()

        If Application.OpenForms.Count < 2 Then
            If num_shapes = nul Then
                MsgBox("Please add a shape to the section first.", vbExclamation)
            Else
                Export_Shapes.Show()
            End If
        End If
    End Sub

    Private Sub Materials_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Materials.Click
        Chart.Focus()


        If Application.OpenForms.Count < 2 Then


            mat_DB.Show()
        End If
    End Sub

    ''' <summary>
    ''' Contours are cleared with no open-form or shape check.
    ''' </summary>
    Private Sub clear_contours_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles clear_contours.Click
        Chart.Focus()
        clear_stress_strain_plots()

    End Sub

    ''' <summary>
    ''' After the shape check, the main form is disabled and loses TopMost so the query dialog can
    ''' sit above it.
    ''' </summary>
    Private Sub Distance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Distance_Button.Click
        Chart.Focus()


        If Application.OpenForms.Count < 2 Then

            If num_shapes = nul Then
                MsgBox("Please add a shape to the section first.", vbExclamation)
                Exit Sub
            End If
            Enabled = False
            TopMost = False
            Distance_Query.Show()

        End If
    End Sub

    ''' <summary>
    ''' Same sequence as the distance button: shape check, then disable this form before showing the
    ''' angle query.
    ''' </summary>
    Private Sub Angle_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Angle_Button.Click
        Chart.Focus()

        If Application.OpenForms.Count < 2 Then

            If num_shapes = nul Then
                MsgBox("Please add a shape to the section first.", vbExclamation)
                Exit Sub
            End If
            Enabled = False
            TopMost = False
            Angle_Query.Show()

        End If
    End Sub


    ''' <summary>
    ''' Same sequence again: the section-properties dialog is shown only with shapes present and the
    ''' main form disabled.
    ''' </summary>
    Private Sub Shape_Propz_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Shape_Propz_Button.Click
        Chart.Focus()

        If Application.OpenForms.Count < 2 Then
            If num_shapes = nul Then
                MsgBox("Please add a shape to the section first.", vbExclamation)
                Exit Sub
            End If
            Enabled = False
            TopMost = False
            Shape_Propz.Show()
        End If
    End Sub


End Class
