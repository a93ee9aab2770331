Imports System.Windows.Forms.DataVisualization.Charting

Module Shape_Modify

    ' The section as it stood when an edit deleted its shape, kept until the shape's dialog closes.
    Private kept_names, kept_colors, kept_types As String()
    ''' <summary>
    ''' kept_props and kept_form_data are clones of the two-dimensional sect_props and
    ''' shape_form_data, so restore_shape_for_editing can copy them back element for element with
    ''' Array.Copy.
    ''' </summary>
    Private kept_min_x, kept_max_x As Double(), kept_props, kept_form_data As Double(,)
    ''' <summary>
    ''' kept_series and kept_fill hold the removed Series objects themselves; a non-Nothing
    ''' kept_series is what tells restore_shape_for_editing a kept section exists, and
    ''' kept_num_shapes is the shape count before the delete.
    ''' </summary>
    Private kept_num_shapes As Integer, kept_series, kept_fill As Series

    'REVERSES THE ORDER OF THE POINTS DEFINING A POLYGON SERIES.
    Sub reverse_points(ByVal shp As String)
        Dim i As Integer
        ' num_points is a Double, so the ReDim bounds below convert it; with no points the arrays
        ' become empty (0 To -1) and both loops are skipped.
        Dim num_points As Double
        Dim X() As Double
        Dim Y() As Double
        Dim rev_x() As Double
        Dim rev_y() As Double

        ' Mirroring a polygon reverses the direction its points run around it; flip_shape and
        ' flip_all_shapes call this after a mirror so the outline runs in its pre-flip direction
        ' again before update_shape_propz measures it.
        With MAD_Propz.Chart.Series(shp)
            num_points = .Points.Count
            ReDim X(0 To num_points - 1)
            ReDim Y(0 To num_points - 1)
            ReDim rev_x(0 To num_points - 1)
            ReDim rev_y(0 To num_points - 1)

            'LOAD INTO ARRAY
            For i = 0 To num_points - 1
                X(i) = .Points(i).XValue
                Y(i) = .Points(i).YValues(0)
            Next i

            'CREATE THE NEW REVERSED VECTORS 
            For i = 0 To num_points - 1
                ' Entry i takes the point i places from the end; with 4 points rev_x is X(3),
                ' X(2), X(1), X(0).
                rev_x(i) = X(num_points - 1 - i)
                rev_y(i) = Y(num_points - 1 - i)
            Next i

            ' The points are cleared before DataBindXY so the reversed list replaces the original
            ' points rather than being appended after them.
            .Points.Clear()
            .Points.DataBindXY(rev_x, rev_y)

        End With

    End Sub

    ''' <summary>
    ''' Recomputes one shape's sect_props row from its outline series: area, centroid and inertia
    ''' come from the polygon helpers, each is scaled by the modulus in column 0, and the results
    ''' fill columns 2 to 15, while shape_min_x and shape_max_x are rebuilt from the same points.
    ''' Every move, flip, rotation and copy in this module calls it once the outline is in its final
    ''' place.
    ''' </summary>
    Sub update_shape_propz(ByVal shp As String)
        Dim j As Integer
        Dim area, c(0 To 2), x_centroid, y_centroid, Ix, Iy, Ixy, inertia(0 To 3), mod1 As Double
        Dim momentX, momentY, momentXY As Double
        Dim dp As DataPoint

        'FIND THE APPROPRIATE SHAPE NUMBER
        For j = 1 To num_shapes
            ' The row is found by name; if no name matches, the loop leaves j at num_shapes + 1
            ' and that row is the one written.
            If shape_names(j) = shp Then Exit For
        Next j


        'RESET THE PROGRAM VARIABLES
        shape_min_x(j) = 1.0E+15
        ' With min at 1e15 and max at -1e15, the first point of the loop at the end replaces both;
        ' an empty series leaves them at these values.
        shape_max_x(j) = -1.0E+15


        'CALL THE POLYGON PROPZ SUB-ROUTINE
        area = Polygon_Area_Chart(MAD_Propz.Chart.Series(shp))
        ' The centroid and inertia helpers are read from index 1 upward, so c(0) and inertia(0)
        ' play no part here.
        c = polygon_centroid_chart(MAD_Propz.Chart.Series(shp))
        x_centroid = c(1)
        y_centroid = c(2)

        'GET THE NORMALIZED ELASTIC MODULUS FROM THE SHAPE_PROPZ ARRAY
        mod1 = sect_props(j, 0)

        inertia = polygon_inertia_chart(MAD_Propz.Chart.Series(shp))
        Ix = inertia(1)
        ' Each moment is multiplied by mod1 so shapes of different material add up by stiffness;
        ' with mod1 = 1 the moments are the plain geometric ones.
        momentX = Ix * mod1

        Iy = inertia(2)
        momentY = Iy * mod1

        Ixy = inertia(3)
        momentXY = Ixy * mod1

        'ASSIGN TO THE MATRIX LINES UP WITH SHAPE NUMBERTHEN ASSIGN TO THE ACCOMPANYING MATRIX
        sect_props(j, 2) = x_centroid
        sect_props(j, 3) = y_centroid
        ' Columns 4 to 9 hold the modulus-weighted area and its first and second moments about the
        ' origin, EA, EA·x, EA·x², EA·y, EA·y² and EA·x·y, the kind of terms the parallel-axis
        ' rule combines.
        sect_props(j, 4) = area * mod1
        sect_props(j, 5) = area * mod1 * x_centroid
        sect_props(j, 6) = area * mod1 * (x_centroid ^ 2)
        sect_props(j, 7) = area * mod1 * y_centroid
        sect_props(j, 8) = area * mod1 * (y_centroid ^ 2)
        sect_props(j, 9) = area * mod1 * x_centroid * y_centroid
        sect_props(j, 10) = momentX
        sect_props(j, 11) = momentY
        sect_props(j, 12) = momentXY
        ' Columns 13 and 14 are the principal values from Mohr's circle, centre (Ix + Iy)/2 plus
        ' or minus radius √(Ixy² + ((Ix − Iy)/2)²); with momentX 10, momentY 4 and momentXY 4 the
        ' centre is 7 and the radius 5, giving 12 and 2.
        sect_props(j, 13) = 0.5 * (momentX + momentY) + ((momentXY ^ 2) + (0.5 * (momentX - momentY)) ^ 2) ^ 0.5
        sect_props(j, 14) = 0.5 * (momentX + momentY) - ((momentXY ^ 2) + (0.5 * (momentX - momentY)) ^ 2) ^ 0.5

        ' When the two moments agree to within 0.01 percent the arctangent below would divide by
        ' almost zero, so the angle is set directly: 0 when the product moment lies within 1e-8 of
        ' zero, otherwise 45 whatever its sign.
        If (Math.Abs(1 - momentX / momentY) < 0.0001) Then
            If (momentXY < 0.00000001 And momentXY > -0.00000001) Then
                sect_props(j, 15) = 0.0
            Else
                sect_props(j, 15) = 45.0
            End If
        Else
            ' 28.64788975654116 equals 90/π, which halves the arctangent and turns it into
            ' degrees; with momentX 10, momentY 4 and momentXY 4 this is 28.648 × atan(8 / −6) ≈
            ' −26.57.
            sect_props(j, 15) = 28.64788975654116 * Math.Atan(2 * momentXY / (momentY - momentX))
        End If

        ' Only x extents are stored per shape; callers take y extents straight from each series
        ' with FindMinByValue and FindMaxByValue.
        For Each dp In MAD_Propz.Chart.Series(shp).Points
            If dp.XValue < shape_min_x(j) Then shape_min_x(j) = dp.XValue
            If dp.XValue > shape_max_x(j) Then shape_max_x(j) = dp.XValue
        Next

    End Sub

    ''' <summary>
    ''' Opens the dialog matching the shape's type and loads it from the shape's row, with geometry
    ''' from shape_form_data and material, angle and flip values from sect_props. editing_shape and
    ''' shape_for_editing are set first in each branch, and delete_shape and
    ''' name_taken_by_another_shape read them while the dialog is open. A type with no branch leaves
    ''' both as they were and opens nothing.
    ''' </summary>
    Sub edit_shape(ByVal shp As String)
        Dim i, num_points As Integer

        For i = 1 To num_shapes
            ' i must index this shape for every read below; as in update_shape_propz, a name with
            ' no match leaves i at num_shapes + 1.
            If shape_names(i) = shp Then Exit For
        Next i

        ' Each dialog is shown before its controls are filled, and one column map holds across
        ' branches: shape_form_data 1 and 2 feed x1 and y1, 5 and 6 feed x2 and y2, 7, 8 and 14
        ' feed t1, t2 and t3, 9, 10 and 15 feed L1, L2 and L3, 11 and 12 feed r1 and r2, 13 feeds
        ' theta_global; sect_props 0, 16 and 17 feed modulus, shear_modulus and nu, 18 theta, 19
        ' and 20 the flip boxes.
        If shape_types(i) = "Rectangle" Then
            editing_shape = True
            shape_for_editing = shp

            With Rectangular_Section
                .Show()
                .shape_name.Text = shp
                .color_list.Text = shape_colors(i)
                .shape_x1.Text = shape_form_data(i, 1)
                .shape_y1.Text = shape_form_data(i, 2)

                .d1.Text = shape_form_data(i, 3)
                .d2.Text = shape_form_data(i, 4)
                .theta.Text = sect_props(i, 18)
                .modulus.Text = sect_props(i, 0)
                .shear_modulus.Text = sect_props(i, 16)
                .nu.Text = sect_props(i, 17)
                ' The flip flags are Doubles holding 0 or −1; assigning one to Checked converts
                ' it, so 0 clears the box and −1 ticks it.
                .flip_x_check.Checked = sect_props(i, 19)
                .flip_y_check.Checked = sect_props(i, 20)
            End With
        ElseIf shape_types(i) = "Circle" Then

            editing_shape = True
            shape_for_editing = shp

            With Circular_Shape
                .Show()
                .shape_name.Text = shp
                .color_list.Text = shape_colors(i)
                .shape_x1.Text = shape_form_data(i, 1)
                .shape_y1.Text = shape_form_data(i, 2)
                ' For a Circle column 3 is shown as shape_r, where Rectangle and Triangle show it
                ' as d1.
                .shape_r.Text = shape_form_data(i, 3)

                .modulus.Text = sect_props(i, 0)
                .shear_modulus.Text = sect_props(i, 16)
                .nu.Text = sect_props(i, 17)
            End With
        ElseIf shape_types(i) = "Triangle" Then
            editing_shape = True
            shape_for_editing = shp

            With Triangular_Shape
                .Show()
                .shape_name.Text = shp
                .color_list.Text = shape_colors(i)
                .shape_x1.Text = shape_form_data(i, 1)
                .shape_y1.Text = shape_form_data(i, 2)

                .d1.Text = shape_form_data(i, 3)
                .d2.Text = shape_form_data(i, 4)
                .theta.Text = sect_props(i, 18)
                .modulus.Text = sect_props(i, 0)
                .shear_modulus.Text = sect_props(i, 16)
                .nu.Text = sect_props(i, 17)
                .flip_x_check.Checked = sect_props(i, 19)
                .flip_y_check.Checked = sect_props(i, 20)
            End With
        ElseIf shape_types(i) = "Fillet" Then
            editing_shape = True
            shape_for_editing = shp

            With Fillet__Shape
                .Show()
                .shape_name.Text = shp
                .color_list.Text = shape_colors(i)
                .shape_x1.Text = shape_form_data(i, 1)
                .shape_y1.Text = shape_form_data(i, 2)
                .shape_x2.Text = shape_form_data(i, 5)
                .shape_y2.Text = shape_form_data(i, 6)

                .theta.Text = sect_props(i, 18)
                .modulus.Text = sect_props(i, 0)
                .shear_modulus.Text = sect_props(i, 16)
                .nu.Text = sect_props(i, 17)
                .flip_x_check.Checked = sect_props(i, 19)
                .flip_y_check.Checked = sect_props(i, 20)
            End With
        ElseIf shape_types(i) = "Radius" Then
            editing_shape = True
            shape_for_editing = shp

            With Radius__Shape
                .Show()
                .shape_name.Text = shp
                .color_list.Text = shape_colors(i)
                .shape_x1.Text = shape_form_data(i, 1)
                .shape_y1.Text = shape_form_data(i, 2)
                .shape_x2.Text = shape_form_data(i, 5)
                .shape_y2.Text = shape_form_data(i, 6)

                .shape_t1.Text = shape_form_data(i, 7)
                .theta.Text = sect_props(i, 18)
                .modulus.Text = sect_props(i, 0)
                .shear_modulus.Text = sect_props(i, 16)
                .nu.Text = sect_props(i, 17)
                .flip_x_check.Checked = sect_props(i, 19)
                .flip_y_check.Checked = sect_props(i, 20)
            End With
        ElseIf shape_types(i) = "Angle" Then
            editing_shape = True
            shape_for_editing = shp

            With Angle__Shape
                .Show()
                .shape_name.Text = shp
                .color_list.Text = shape_colors(i)
                .shape_x1.Text = shape_form_data(i, 1)
                .shape_y1.Text = shape_form_data(i, 2)

                .shape_t1.Text = shape_form_data(i, 7)
                .shape_t2.Text = shape_form_data(i, 8)
                .shape_L1.Text = shape_form_data(i, 9)
                .shape_L2.Text = shape_form_data(i, 10)
                ' A stored r1 of 0 is shown as the text "No Radius" rather than as 0.
                If shape_form_data(i, 11) = 0 Then
                    .shape_r1.Text = "No Radius"
                Else
                    .shape_r1.Text = shape_form_data(i, 11)
                End If

                ' For Angle, C, Z and Channel column 12 only picks a list item: 0 selects "No
                ' Radius" and any other value selects "r1 + t1".
                If shape_form_data(i, 12) = 0 Then
                    .shape_r2.SelectedItem = "No Radius"
                Else
                    .shape_r2.SelectedItem = "r1 + t1"
                End If

                ' theta_global comes from column 13, which rotate_shape and rotate_all_shapes
                ' change for these profile types.
                .theta_global.Text = shape_form_data(i, 13)
                .theta.Text = sect_props(i, 18)
                .modulus.Text = sect_props(i, 0)
                .shear_modulus.Text = sect_props(i, 16)
                .nu.Text = sect_props(i, 17)
                .flip_x_check.Checked = sect_props(i, 19)
                .flip_y_check.Checked = sect_props(i, 20)
            End With
        ElseIf shape_types(i) = "C" Then
            editing_shape = True
            shape_for_editing = shp

            With C__Shape
                .Show()
                .shape_name.Text = shp
                .color_list.Text = shape_colors(i)
                .shape_x1.Text = shape_form_data(i, 1)
                .shape_y1.Text = shape_form_data(i, 2)

                .shape_t1.Text = shape_form_data(i, 7)
                .shape_t2.Text = shape_form_data(i, 8)
                .shape_t3.Text = shape_form_data(i, 14)
                .shape_L1.Text = shape_form_data(i, 9)
                .shape_L2.Text = shape_form_data(i, 10)
                .shape_L3.Text = shape_form_data(i, 15)
                If shape_form_data(i, 11) = 0 Then
                    .shape_r1.Text = "No Radius"
                Else
                    .shape_r1.Text = shape_form_data(i, 11)
                End If

                If shape_form_data(i, 12) = 0 Then
                    .shape_r2.SelectedItem = "No Radius"
                Else
                    .shape_r2.SelectedItem = "r1 + t1"
                End If

                ' For C and Z, columns 16 and 17 serve as r3 and r4 under the same rule, 0 meaning
                ' "No Radius", with a non-zero r4 selecting "r3 + t1".
                If shape_form_data(i, 16) = 0 Then
                    .shape_r3.Text = "No Radius"
                Else
                    .shape_r3.Text = shape_form_data(i, 16)
                End If

                If shape_form_data(i, 17) = 0 Then
                    .shape_r4.SelectedItem = "No Radius"
                Else
                    .shape_r4.SelectedItem = "r3 + t1"
                End If

                .theta_global.Text = shape_form_data(i, 13)
                .modulus.Text = sect_props(i, 0)
                .shear_modulus.Text = sect_props(i, 16)
                .nu.Text = sect_props(i, 17)
                .flip_x_check.Checked = sect_props(i, 19)
                .flip_y_check.Checked = sect_props(i, 20)
            End With
        ElseIf shape_types(i) = "Z" Then
            editing_shape = True
            shape_for_editing = shp

            With Z__Shape
                .Show()
                .shape_name.Text = shp
                .color_list.Text = shape_colors(i)
                .shape_x1.Text = shape_form_data(i, 1)
                .shape_y1.Text = shape_form_data(i, 2)

                .shape_t1.Text = shape_form_data(i, 7)
                .shape_t2.Text = shape_form_data(i, 8)
                .shape_t3.Text = shape_form_data(i, 14)
                .shape_L1.Text = shape_form_data(i, 9)
                .shape_L2.Text = shape_form_data(i, 10)
                .shape_L3.Text = shape_form_data(i, 15)
                If shape_form_data(i, 11) = 0 Then
                    .shape_r1.Text = "No Radius"
                Else
                    .shape_r1.Text = shape_form_data(i, 11)
                End If

                If shape_form_data(i, 12) = 0 Then
                    .shape_r2.SelectedItem = "No Radius"
                Else
                    .shape_r2.SelectedItem = "r1 + t1"
                End If

                If shape_form_data(i, 16) = 0 Then
                    .shape_r3.Text = "No Radius"
                Else
                    .shape_r3.Text = shape_form_data(i, 16)
                End If

                If shape_form_data(i, 17) = 0 Then
                    .shape_r4.SelectedItem = "No Radius"
                Else
                    .shape_r4.SelectedItem = "r3 + t1"
                End If

                .theta_global.Text = shape_form_data(i, 13)
                .modulus.Text = sect_props(i, 0)
                .shear_modulus.Text = sect_props(i, 16)
                .nu.Text = sect_props(i, 17)
                .flip_x_check.Checked = sect_props(i, 19)
                .flip_y_check.Checked = sect_props(i, 20)
            End With
        ElseIf shape_types(i) = "T" Then
            editing_shape = True
            shape_for_editing = shp

            With T__Shape
                .Show()
                .shape_name.Text = shp
                .color_list.Text = shape_colors(i)
                .shape_x1.Text = shape_form_data(i, 1)
                .shape_y1.Text = shape_form_data(i, 2)

                .shape_t1.Text = shape_form_data(i, 7)
                .shape_t2.Text = shape_form_data(i, 8)

                .shape_L1.Text = shape_form_data(i, 9)
                .shape_L2.Text = shape_form_data(i, 10)

                If shape_form_data(i, 11) = 0 Then
                    .shape_r1.Text = "No Radius"
                Else
                    .shape_r1.Text = shape_form_data(i, 11)
                End If

                .theta_global.Text = shape_form_data(i, 13)
                .modulus.Text = sect_props(i, 0)
                .shear_modulus.Text = sect_props(i, 16)
                .nu.Text = sect_props(i, 17)
                .flip_x_check.Checked = sect_props(i, 19)
                .flip_y_check.Checked = sect_props(i, 20)
            End With
        ElseIf shape_types(i) = "I" Then
            editing_shape = True
            shape_for_editing = shp

            With I__Shape
                .Show()
                .shape_name.Text = shp
                .color_list.Text = shape_colors(i)
                .shape_x1.Text = shape_form_data(i, 1)
                .shape_y1.Text = shape_form_data(i, 2)

                .shape_t1.Text = shape_form_data(i, 7)
                .shape_t2.Text = shape_form_data(i, 8)
                .shape_t3.Text = shape_form_data(i, 14)
                .shape_L1.Text = shape_form_data(i, 9)
                .shape_L2.Text = shape_form_data(i, 10)
                .shape_L3.Text = shape_form_data(i, 15)
                If shape_form_data(i, 11) = 0 Then
                    .shape_r1.Text = "No Radius"
                Else
                    .shape_r1.Text = shape_form_data(i, 11)
                End If

                If shape_form_data(i, 12) = 0 Then
                    .shape_r2.Text = "No Radius"
                Else
                    .shape_r2.Text = shape_form_data(i, 12)
                End If

                .theta_global.Text = shape_form_data(i, 13)
                .modulus.Text = sect_props(i, 0)
                .shear_modulus.Text = sect_props(i, 16)
                .nu.Text = sect_props(i, 17)
                .flip_x_check.Checked = sect_props(i, 19)
                .flip_y_check.Checked = sect_props(i, 20)
            End With
        ElseIf shape_types(i) = "Hat" Then
            editing_shape = True
            shape_for_editing = shp

            With Hat__Shape
                .Show()
                .shape_name.Text = shp
                .color_list.Text = shape_colors(i)
                .shape_x1.Text = shape_form_data(i, 1)
                .shape_y1.Text = shape_form_data(i, 2)

                .shape_t1.Text = shape_form_data(i, 7)
                .shape_t2.Text = shape_form_data(i, 8)
                .shape_t3.Text = shape_form_data(i, 14)
                .shape_L1.Text = shape_form_data(i, 9)
                .shape_L2.Text = shape_form_data(i, 10)
                .shape_H.Text = shape_form_data(i, 15)
                If shape_form_data(i, 11) = 0 Then
                    .shape_r1.Text = "No Radius"
                Else
                    .shape_r1.Text = shape_form_data(i, 11)
                End If

                If shape_form_data(i, 12) = 0 Then
                    .shape_r2.Text = "No Radius"
                Else
                    .shape_r2.Text = shape_form_data(i, 12)
                End If

                .theta_global.Text = shape_form_data(i, 13)
                .modulus.Text = sect_props(i, 0)
                .shear_modulus.Text = sect_props(i, 16)
                .nu.Text = sect_props(i, 17)
                .theta.Text = sect_props(i, 18)
                .flip_x_check.Checked = sect_props(i, 19)
                .flip_y_check.Checked = sect_props(i, 20)
            End With
        ElseIf shape_types(i) = "Channel" Then
            editing_shape = True
            shape_for_editing = shp

            With Channel__Shape
                .Show()
                .shape_name.Text = shp
                .color_list.Text = shape_colors(i)
                .shape_x1.Text = shape_form_data(i, 1)
                .shape_y1.Text = shape_form_data(i, 2)

                .shape_t1.Text = shape_form_data(i, 7)
                .shape_t2.Text = shape_form_data(i, 8)
                .shape_L1.Text = shape_form_data(i, 9)
                .shape_L2.Text = shape_form_data(i, 10)
                If shape_form_data(i, 11) = 0 Then
                    .shape_r1.Text = "No Radius"
                Else
                    .shape_r1.Text = shape_form_data(i, 11)
                End If

                If shape_form_data(i, 12) = 0 Then
                    .shape_r2.SelectedItem = "No Radius"
                Else
                    .shape_r2.SelectedItem = "r1 + t1"
                End If

                .theta_global.Text = shape_form_data(i, 13)
                .modulus.Text = sect_props(i, 0)
                .shear_modulus.Text = sect_props(i, 16)
                .nu.Text = sect_props(i, 17)
                .flip_x_check.Checked = sect_props(i, 19)
                .flip_y_check.Checked = sect_props(i, 20)
            End With
        ElseIf shape_types(i) = "Tube" Then
            editing_shape = True
            shape_for_editing = shp

            With Tube__Shape
                .Show()
                .shape_name.Text = shp
                .color_list.Text = shape_colors(i)
                .shape_x1.Text = shape_form_data(i, 1)
                .shape_y1.Text = shape_form_data(i, 2)

                ' Tube shows columns 11 and 12 directly as r1 and r2, with no "No Radius" case.
                .shape_r1.Text = shape_form_data(i, 11)
                .shape_r2.Text = shape_form_data(i, 12)
                ' For a Tube columns 16 and 17 are its two angles, and −500 marks a closed tube
                ' shown as "Closed Tube"; flips and rotations leave both angles alone when column
                ' 16 holds −500.
                If shape_form_data(i, 16) = -500 Then
                    .shape_theta1.Text = "Closed Tube"
                Else
                    .shape_theta1.Text = shape_form_data(i, 16)
                End If
                If shape_form_data(i, 17) = -500 Then
                    .shape_theta2.Text = "Closed Tube"
                Else
                    .shape_theta2.Text = shape_form_data(i, 17)
                End If
                .modulus.Text = sect_props(i, 0)
                .shear_modulus.Text = sect_props(i, 16)
                .nu.Text = sect_props(i, 17)
            End With

        ElseIf shape_types(i) = "Polygon" Then
            editing_shape = True
            shape_for_editing = shp

            With Polygon__Shape
                .Show()
                .shape_name.Text = shp
                .color_list.Text = shape_colors(i)
                .modulus.Text = sect_props(i, 0)
                .shear_modulus.Text = sect_props(i, 16)
                .nu.Text = sect_props(i, 17)
                ' A Polygon has no form inputs, so its table is built from the outline series, one
                ' row per point numbered from 1; rows are added and then addressed from index 0,
                ' which lines up only when the table starts empty. The loop reuses i, so after it
                ' i no longer names the shape's row.
                num_points = MAD_Propz.Chart.Series(shp).Points.Count
                For i = 1 To num_points
                    .points_table.Rows.Add()
                    .points_table.Rows(i - 1).Cells(0).Value = i
                    .points_table.Rows(i - 1).Cells(1).Value = MAD_Propz.Chart.Series(shp).Points(i - 1).XValue
                    .points_table.Rows(i - 1).Cells(2).Value = MAD_Propz.Chart.Series(shp).Points(i - 1).YValues(0)
                Next i
            End With

        End If

    End Sub

    'FLIPS A SHAPE WITHIN THE CHART WINDOW AS WELL AS FROM THE DATA ARRAYS. 
    Sub flip_shape(ByVal shp As String, ByVal flip_x As Double, ByVal flip_y As Double, ByVal plane As String)
        Dim i, j As Integer
        Dim dp As DataPoint
        Dim shape_ymin, shape_ymax As Double
        Dim itemp As Double

        'FIND THE APPROPRIATE SHAPE NUMBER
        For j = 1 To num_shapes
            ' j is used only for the stored-input and flag updates below; the points are reached
            ' through the series name.
            If shape_names(j) = shp Then Exit For
        Next j

        'FLIP THE POINTS ALONG 'PLANE'
        For Each dp In MAD_Propz.Chart.Series(shp).Points
            If plane = "Vertical" Then
                ' x + 2(flip_x − x) is the mirror 2·flip_x − x; with flip_x 5 a point at 2 lands
                ' at 8, and applying it again brings it back to 2, which is how the cancel below
                ' undoes it.
                dp.XValue = dp.XValue + 2 * (flip_x - dp.XValue)
            Else
                dp.YValues(0) = dp.YValues(0) + 2 * (flip_y - dp.YValues(0))
            End If
        Next

        ' VB's And evaluates both sides, so shape_intersects_another runs on every flip, but a hit
        ' cancels only while Modify_Shapes is visible or this is the application's only open form.
        ' The test comes before the fill series and stored inputs move, so a cancel has only the
        ' outline to put back.
        If (shape_intersects_another(shp) And ((Modify_Shapes.Visible = True) Or (My.Application.OpenForms.Count = 1))) Then
            MsgBox("Intersection detected with shape '" & intersected_shape & "'. Flip cancelled.", MsgBoxStyle.Exclamation)

            For Each dp In MAD_Propz.Chart.Series(shp).Points
                If plane = "Vertical" Then
                    dp.XValue = dp.XValue + 2 * (flip_x - dp.XValue)
                Else
                    dp.YValues(0) = dp.YValues(0) + 2 * (flip_y - dp.YValues(0))
                End If
            Next


            ' On a cancel the fill is cleared and redrawn only when fill_toggle is set, and xmin
            ' to ymax have not yet been reset, so a cancelled flip leaves them as they were.
            If fill_toggle = True Then
                clear_fill()
                fill_shapes()
            End If

            Exit Sub
        End If


        'RESET THE PROGRAM VARIABLES
        xmin = 1.0E+15
        ' The extents are reset only once the flip is accepted, and are rebuilt over every shape
        ' after update_shape_propz.
        xmax = -1.0E+15
        ymin = 1.0E+15
        ymax = -1.0E+15


        'FLIP THE POINTS ALONG 'plane' IF IT IS NOT INTERSECTING ANOTHER SHAPE (INCLUDING THAT CONTOUR)
        For Each dp In MAD_Propz.Chart.Series(shp & "_fill").Points
            ' The fill contour gets the same mirror as the outline.
            If plane = "Vertical" Then
                dp.XValue = dp.XValue + 2 * (flip_x - dp.XValue)
            Else
                dp.YValues(0) = dp.YValues(0) + 2 * (flip_y - dp.YValues(0))
            End If
        Next

        'UPDATE THE SHAPE_FORM_DATA ARRAY'S LOCATION PARAMETERS
        If plane = "Vertical" Then
            ' Column 5 is moved by the same shift as column 1, 2(flip_x − x1), computed before
            ' column 1 changes, so the second point keeps its offset from the first: x1 2, x2 6
            ' and flip_x 5 give a shift of 6, so x1 becomes 8 and x2 12. Swapping these two lines
            ' would shift column 5 by a different amount.
            shape_form_data(j, 5) = shape_form_data(j, 5) + 2 * (flip_x - shape_form_data(j, 1))
            shape_form_data(j, 1) = shape_form_data(j, 1) + 2 * (flip_x - shape_form_data(j, 1))
        Else
            shape_form_data(j, 6) = shape_form_data(j, 6) + 2 * (flip_y - shape_form_data(j, 2))
            shape_form_data(j, 2) = shape_form_data(j, 2) + 2 * (flip_y - shape_form_data(j, 2))
        End If

        ' Each mirror toggles one flag, column 19 for a vertical plane and 20 otherwise: 0 becomes
        ' −1 and any other value becomes 0, so two flips in the same plane restore it.
        If plane = "Vertical" Then
            'UPDATE THE SHAPE_FORM_DATA ARRAYS YSYMMETRY PARAMETER (SYMMETRY WITH RESPECT TO THE Y-AXIS)
            If sect_props(j, 19) = 0 Then
                sect_props(j, 19) = -1
            Else
                sect_props(j, 19) = 0
            End If

            'UPDATE THE SHAPE_FORM_DATA ARRAYS T1 AND T2
            If shape_types(j) = "Tube" Then
                ' A vertical mirror sends an angle a to 180 − a, adding 360 if the result is
                ' negative, and the two angles are swapped because a mirror reverses the sweep; 30
                ' and 100 become 150 and 80, then 80 and 150.
                If shape_form_data(j, 16) <> -500 Then
                    shape_form_data(j, 16) = 180 - shape_form_data(j, 16)
                    shape_form_data(j, 17) = 180 - shape_form_data(j, 17)
                    If shape_form_data(j, 16) < 0 Then shape_form_data(j, 16) = shape_form_data(j, 16) + 360.0#
                    If shape_form_data(j, 17) < 0 Then shape_form_data(j, 17) = shape_form_data(j, 17) + 360.0#
                    itemp = shape_form_data(j, 16)
                    shape_form_data(j, 16) = shape_form_data(j, 17)
                    shape_form_data(j, 17) = itemp
                End If
            End If
        Else
            'UPDATE THE SHAPE_FORM_DATA ARRAYS YSYMMETRY PARAMETER (SYMMETRY WITH RESPECT TO THE X-AXIS)
            If sect_props(j, 20) = 0 Then
                sect_props(j, 20) = -1
            Else
                sect_props(j, 20) = 0
            End If

            'UPDATE THE SHAPE_FORM_DATA ARRAYS T1 AND T2
            If shape_types(j) = "Tube" Then
                ' A horizontal mirror sends a to 360 − a; 30 and 100 become 330 and 260, swapped
                ' to 260 and 330.
                If shape_form_data(j, 16) <> -500 Then
                    shape_form_data(j, 16) = 360 - shape_form_data(j, 16)
                    shape_form_data(j, 17) = 360 - shape_form_data(j, 17)
                    If shape_form_data(j, 16) < 0 Then shape_form_data(j, 16) = shape_form_data(j, 16) + 360.0#
                    If shape_form_data(j, 17) < 0 Then shape_form_data(j, 17) = shape_form_data(j, 17) + 360.0#
                    itemp = shape_form_data(j, 16)
                    shape_form_data(j, 16) = shape_form_data(j, 17)
                    shape_form_data(j, 17) = itemp
                End If
            End If
        End If

        ' reverse_points runs before update_shape_propz, so the properties are measured from an
        ' outline whose points run in their pre-flip direction.
        reverse_points(shp)
        update_shape_propz(shp)

        ' x extents come from shape_min_x and shape_max_x, which update_shape_propz has just
        ' refreshed for this shape; y extents are read off each outline series, and no fill series
        ' is included.
        For i = 1 To num_shapes
            shape_ymin = MAD_Propz.Chart.Series(shape_names(i)).Points.FindMinByValue.YValues(0)
            shape_ymax = MAD_Propz.Chart.Series(shape_names(i)).Points.FindMaxByValue.YValues(0)
            If shape_min_x(i) < xmin Then xmin = shape_min_x(i)
            If shape_max_x(i) > xmax Then xmax = shape_max_x(i)
            If shape_ymin < ymin Then ymin = shape_ymin
            If shape_ymax > ymax Then ymax = shape_ymax
        Next i

        ' update_propz_tot runs only after the extents are complete, and before center_chart and
        ' the overlay redraws.
        update_propz_tot()
        center_chart()

        'TOGGLE ALL THE OFF ITEMS
        If centroid_toggle = True Then
            ' With the flag on, each toggle is called twice: delete_shape shows that a call with
            ' the flag False draws the overlay, so the pair rebuilds it from the new geometry and
            ' the flag ends where it began.
            toggle_centroid()
            toggle_centroid()
        End If

        If shape_centroids_toggle = True Then
            toggle_shape_centroids()
            toggle_shape_centroids()
        End If

        If principal_toggle = True Then
            toggle_principal()
            toggle_principal()
        End If

        If coord_sys_toggle = True Then
            toggle_coord_sys()
            toggle_coord_sys()
        End If

        If fill_toggle = True Then
            clear_fill()
            fill_shapes()
        End If

        MAD_Propz.Refresh()



    End Sub

    ''' <summary>
    ''' Mirrors every shape about the same line with no intersection test, since all shapes move
    ''' together; each shape gets the same per-shape steps as flip_shape, and the totals, view and
    ''' overlays are refreshed once at the end.
    ''' </summary>
    Sub flip_all_shapes(ByVal flip_x As Double, ByVal flip_y As Double, ByVal plane As String)
        Dim i As Integer
        Dim dp As DataPoint
        Dim shape_ymin, shape_ymax As Double
        Dim shp As String
        Dim itemp As Double

        'RESET THE PROGRAM VARIABLES
        xmin = 1.0E+15
        xmax = -1.0E+15
        ymin = 1.0E+15
        ymax = -1.0E+15


        'MIRROR ALL SHAPES ALONG 'PLANE'
        For i = 1 To num_shapes
            shp = shape_names(i)
            If plane = "Vertical" Then
                ' Here the flag and Tube-angle updates come before the points move, the reverse of
                ' flip_shape; neither reads the points, so the order gives the same result.
                If sect_props(i, 19) = 0 Then
                    sect_props(i, 19) = -1
                Else
                    sect_props(i, 19) = 0
                End If

                'UPDATE THE SHAPE_FORM_DATA ARRAYS T1 AND T2
                If shape_types(i) = "Tube" Then
                    If shape_form_data(i, 16) <> -500 Then
                        shape_form_data(i, 16) = 180 - shape_form_data(i, 16)
                        shape_form_data(i, 17) = 180 - shape_form_data(i, 17)
                        If shape_form_data(i, 16) < 0 Then shape_form_data(i, 16) = shape_form_data(i, 16) + 360.0#
                        If shape_form_data(i, 17) < 0 Then shape_form_data(i, 17) = shape_form_data(i, 17) + 360.0#
                        itemp = shape_form_data(i, 16)
                        shape_form_data(i, 16) = shape_form_data(i, 17)
                        shape_form_data(i, 17) = itemp
                    End If
                End If
            Else
                If sect_props(i, 20) = 0 Then
                    sect_props(i, 20) = -1
                Else
                    sect_props(i, 20) = 0
                End If


                'UPDATE THE SHAPE_FORM_DATA ARRAYS T1 AND T2
                If shape_types(i) = "Tube" Then
                    If shape_form_data(i, 16) <> -500 Then
                        shape_form_data(i, 16) = 360 - shape_form_data(i, 16)
                        shape_form_data(i, 17) = 360 - shape_form_data(i, 17)
                        If shape_form_data(i, 16) < 0 Then shape_form_data(i, 16) = shape_form_data(i, 16) + 360.0#
                        If shape_form_data(i, 17) < 0 Then shape_form_data(i, 17) = shape_form_data(i, 17) + 360.0#
                        itemp = shape_form_data(i, 16)
                        shape_form_data(i, 16) = shape_form_data(i, 17)
                        shape_form_data(i, 17) = itemp
                    End If
                End If
            End If

            'FLIP THE POINTS ALONG 'plane'
            For Each dp In MAD_Propz.Chart.Series(shp).Points
                If plane = "Vertical" Then
                    dp.XValue = dp.XValue + 2 * (flip_x - dp.XValue)
                Else
                    dp.YValues(0) = dp.YValues(0) + 2 * (flip_y - dp.YValues(0))
                End If
            Next

            For Each dp In MAD_Propz.Chart.Series(shp & "_fill").Points
                If plane = "Vertical" Then
                    dp.XValue = dp.XValue + 2 * (flip_x - dp.XValue)
                Else
                    dp.YValues(0) = dp.YValues(0) + 2 * (flip_y - dp.YValues(0))
                End If
            Next

            'UPDATE THE SHAPE_FORM_DATA ARRAY'S LOCATION PARAMETERS
            If plane = "Vertical" Then
                ' As in flip_shape, column 5 must be shifted before column 1 is overwritten.
                shape_form_data(i, 5) = shape_form_data(i, 5) + 2 * (flip_x - shape_form_data(i, 1))
                shape_form_data(i, 1) = shape_form_data(i, 1) + 2 * (flip_x - shape_form_data(i, 1))
            Else
                shape_form_data(i, 6) = shape_form_data(i, 6) + 2 * (flip_y - shape_form_data(i, 2))
                shape_form_data(i, 2) = shape_form_data(i, 2) + 2 * (flip_y - shape_form_data(i, 2))
            End If

            ' reverse_points and update_shape_propz run per shape inside the loop, so every row is
            ' current before the extents pass below.
            reverse_points(shp)
            update_shape_propz(shp)
        Next i

        For i = 1 To num_shapes
            shape_ymin = MAD_Propz.Chart.Series(shape_names(i)).Points.FindMinByValue.YValues(0)
            shape_ymax = MAD_Propz.Chart.Series(shape_names(i)).Points.FindMaxByValue.YValues(0)

            If shape_min_x(i) < xmin Then xmin = shape_min_x(i)
            If shape_max_x(i) > xmax Then xmax = shape_max_x(i)
            If shape_ymin < ymin Then ymin = shape_ymin
            If shape_ymax > ymax Then ymax = shape_ymax
        Next i

        update_propz_tot()
        center_chart()

        'TOGGLE ALL THE OFF ITEMS
        If centroid_toggle = True Then
            toggle_centroid()
            toggle_centroid()
        End If

        If shape_centroids_toggle = True Then
            toggle_shape_centroids()
            toggle_shape_centroids()
        End If

        If principal_toggle = True Then
            toggle_principal()
            toggle_principal()
        End If

        If coord_sys_toggle = True Then
            toggle_coord_sys()
            toggle_coord_sys()
        End If

        If fill_toggle = True Then
            clear_fill()
            fill_shapes()
        End If

        MAD_Propz.Refresh()

    End Sub

    'ROTATES A SHAPE WITHIN THE CHART WINDOW. 
    Sub rotate_shape(ByVal shp As String, ByVal rotate_x As Double, ByVal rotate_y As Double, ByVal theta As Double, ByVal orient As Integer)
        ' orient multiplies theta, so its sign sets the turn direction; with orient 0 no point
        ' moves, yet update_shape_propz and every redraw still run.
        Dim j, k As Integer
        Dim x, y, theta_2, Xc0, Yc0, Xcp, Ycp, Xc, Yc, shape_ymin, shape_ymax As Double
        Dim dp As DataPoint


        'FIND THE APPROPRIATE SHAPE NUMBER
        For j = 1 To num_shapes
            If shape_names(j) = shp Then Exit For
        Next j

        'CONVERT THE ANGLE TO RADIANS, ASSIGN THE SIGN OF THE ROTATION
        theta_2 = radians(theta)

        ' Each point is moved into the centre's frame, turned by orient·theta_2 with the standard
        ' rotation matrix, and moved back; with chart axes, orient 1 turns counter-clockwise, so
        ' (1, 0) about (0, 0) by 90 lands at (0, 1).
        For Each dp In MAD_Propz.Chart.Series(shp).Points
            x = dp.XValue
            y = dp.YValues(0)

            Xc0 = x - rotate_x
            Yc0 = y - rotate_y

            dp.XValue = Xc0 * Math.Cos(orient * theta_2) - Yc0 * Math.Sin(orient * theta_2) + rotate_x
            dp.YValues(0) = Xc0 * Math.Sin(orient * theta_2) + Yc0 * Math.Cos(orient * theta_2) + rotate_y

        Next

        ' Unlike flip_shape, a hit here always cancels; the outline is turned back by the opposite
        ' angle, so its points return up to floating-point rounding, while the fill and stored
        ' inputs, not yet moved, stay untouched.
        If (shape_intersects_another(shp)) Then
            MsgBox("Intersection detected with shape '" & intersected_shape & "'. Rotation cancelled.", MsgBoxStyle.Exclamation)

            For Each dp In MAD_Propz.Chart.Series(shp).Points
                x = dp.XValue
                y = dp.YValues(0)

                Xc0 = x - rotate_x
                Yc0 = y - rotate_y

                dp.XValue = Xc0 * Math.Cos(-orient * theta_2) - Yc0 * Math.Sin(-orient * theta_2) + rotate_x
                dp.YValues(0) = Xc0 * Math.Sin(-orient * theta_2) + Yc0 * Math.Cos(-orient * theta_2) + rotate_y
            Next


            If fill_toggle = True Then
                clear_fill()
                fill_shapes()
            End If

            Exit Sub
        End If

        'RESET THE PROGRAM VARIABLES
        xmin = 1.0E+15
        xmax = -1.0E+15
        ymin = 1.0E+15
        ymax = -1.0E+15


        'ROTATE THE FILL CONTOUR POINTS
        For Each dp In MAD_Propz.Chart.Series(shp & "_fill").Points
            ' The fill contour gets the same turn about the same centre.
            x = dp.XValue
            y = dp.YValues(0)

            Xc0 = x - rotate_x
            Yc0 = y - rotate_y

            dp.XValue = Xc0 * Math.Cos(orient * theta_2) - Yc0 * Math.Sin(orient * theta_2) + rotate_x
            dp.YValues(0) = Xc0 * Math.Sin(orient * theta_2) + Yc0 * Math.Cos(orient * theta_2) + rotate_y
        Next

        'UPDATE THE SHAPE_FORM_DATA ARRAY (LOCATION PARAMETERS)
        x = shape_form_data(j, 1)
        y = shape_form_data(j, 2)

        ' Both stored points, columns 1–2 and 5–6, are turned about the centre as points rather
        ' than shifted together as in a flip, so the distance between them is kept.
        Xc0 = x - rotate_x
        Yc0 = y - rotate_y

        Xcp = shape_form_data(j, 5)
        Ycp = shape_form_data(j, 6)

        Xc = Xcp - rotate_x
        Yc = Ycp - rotate_y


        ' Xc0, Yc0, Xc and Yc are all taken from the old values before any column is written, so
        ' the four assignments can run in any order.
        shape_form_data(j, 1) = Xc0 * Math.Cos(orient * theta_2) - Yc0 * Math.Sin(orient * theta_2) + rotate_x
        shape_form_data(j, 2) = Xc0 * Math.Sin(orient * theta_2) + Yc0 * Math.Cos(orient * theta_2) + rotate_y
        shape_form_data(j, 5) = Xc * Math.Cos(orient * theta_2) - Yc * Math.Sin(orient * theta_2) + rotate_x
        shape_form_data(j, 6) = Xc * Math.Sin(orient * theta_2) + Yc * Math.Cos(orient * theta_2) + rotate_y

        'UPDATE THE SHAPE_FORM_DATA ARRAYS ANGLE (ALL SHAPES THAT CAN YAVE ANY AMOUNT OF ROTATION ABOUT THEIR CENTERLINE)
        If (shape_types(j) = "Rectangle") Or (shape_types(j) = "Triangle") Then
            ' k is −1 when exactly one flag is −1, that is after a single mirror, since a mirrored
            ' shape's own angle runs the other way; mirrored in both planes or in neither gives 1.
            ' With only column 19 at −1, orient 1 and theta 30, column 18 drops by 30.
            If ((sect_props(j, 19) = -1 And sect_props(j, 20) = 0) Or (sect_props(j, 19) = 0 And sect_props(j, 20) = -1)) Then
                k = -1
            Else
                k = 1
            End If
            sect_props(j, 18) = sect_props(j, 18) + k * orient * theta
        End If
        ' For the profile shapes the same sign rule adjusts theta_global in shape_form_data column
        ' 13 instead of sect_props column 18.
        If (shape_types(j) = "Channel") Or (shape_types(j) = "Angle") Or (shape_types(j) = "C") Or (shape_types(j) = "Z") Or (shape_types(j) = "T") Or (shape_types(j) = "I") Or (shape_types(j) = "Hat") Then
            If ((sect_props(j, 19) = -1 And sect_props(j, 20) = 0) Or (sect_props(j, 19) = 0 And sect_props(j, 20) = -1)) Then
                k = -1
            Else
                k = 1
            End If
            shape_form_data(j, 13) = shape_form_data(j, 13) + k * orient * theta
        End If

        If shape_types(j) = "Tube" Then
            If shape_form_data(j, 16) <> -500 Then
                ' Tube angles turn with the shape and take no flip sign. Values above 360 drop
                ' whole turns, so 400 becomes 40 and 720 becomes 0, while a negative value gets a
                ' single 360 added.
                shape_form_data(j, 16) = shape_form_data(j, 16) + orient * theta
                shape_form_data(j, 17) = shape_form_data(j, 17) + orient * theta
                If shape_form_data(j, 16) < 0 Then shape_form_data(j, 16) = shape_form_data(j, 16) + 360
                If shape_form_data(j, 17) < 0 Then shape_form_data(j, 17) = shape_form_data(j, 17) + 360
                If shape_form_data(j, 16) > 360 Then shape_form_data(j, 16) = shape_form_data(j, 16) - 360 * Math.Truncate(shape_form_data(j, 16) / 360)
                If shape_form_data(j, 17) > 360 Then shape_form_data(j, 17) = shape_form_data(j, 17) - 360 * Math.Truncate(shape_form_data(j, 17) / 360)
            End If
        End If


        'THEN UPDATE THE PROPZ VALUES AND ADD TO THE CHART
        update_shape_propz(shp)


        For k = 1 To num_shapes
            shape_ymin = MAD_Propz.Chart.Series(shape_names(k)).Points.FindMinByValue.YValues(0)
            shape_ymax = MAD_Propz.Chart.Series(shape_names(k)).Points.FindMaxByValue.YValues(0)
            If shape_min_x(k) < xmin Then xmin = shape_min_x(k)
            If shape_max_x(k) > xmax Then xmax = shape_max_x(k)
            If shape_ymin < ymin Then ymin = shape_ymin
            If shape_ymax > ymax Then ymax = shape_ymax
        Next k

        update_propz_tot()
        center_chart()

        'TOGGLE ALL THE OFF ITEMS

        If centroid_toggle = True Then
            toggle_centroid()
            toggle_centroid()
        End If

        If shape_centroids_toggle = True Then
            toggle_shape_centroids()
            toggle_shape_centroids()
        End If

        If principal_toggle = True Then
            toggle_principal()
            toggle_principal()
        End If

        If coord_sys_toggle = True Then
            toggle_coord_sys()
            toggle_coord_sys()
        End If

        If fill_toggle = True Then
            clear_fill()
            fill_shapes()
        End If

        MAD_Propz.Refresh()

    End Sub

    'ROTATES ALL SHAPES WITHIN THE CHART WINDOW. 
    Sub rotate_all_shapes(ByVal rotate_x As Double, ByVal rotate_y As Double, ByVal theta As Double, ByVal orient As Integer)
        ' Turns every shape about one centre with no intersection test; per shape it repeats
        ' rotate_shape's outline, fill, stored-point and angle updates and calls
        ' update_shape_propz, then refreshes extents, totals, view and overlays once.
        Dim i, k As Integer
        Dim x, y, theta_2, Xc0, Yc0, Xcp, Ycp, Xc, Yc, shape_ymin, shape_ymax As Double
        Dim dp As DataPoint
        Dim shp As String


        'RESET THE PROGRAM VARIABLES
        xmin = 1.0E+15
        xmax = -1.0E+15
        ymin = 1.0E+15
        ymax = -1.0E+15

        For i = 1 To num_shapes
            shp = shape_names(i)

            'CONVERT THE ANGLE TO RADIANS, ASSIGN THE SIGN OF THE ROTATION
            theta_2 = radians(theta)

            ' theta_2 is the same for every shape; it is only recomputed on each pass of the loop.
            For Each dp In MAD_Propz.Chart.Series(shp).Points
                x = dp.XValue
                y = dp.YValues(0)

                Xc0 = x - rotate_x
                Yc0 = y - rotate_y

                dp.XValue = Xc0 * Math.Cos(orient * theta_2) - Yc0 * Math.Sin(orient * theta_2) + rotate_x
                dp.YValues(0) = Xc0 * Math.Sin(orient * theta_2) + Yc0 * Math.Cos(orient * theta_2) + rotate_y
            Next

            'ROTATE THE FILL CONTOUR POINTS
            For Each dp In MAD_Propz.Chart.Series(shp & "_fill").Points
                x = dp.XValue
                y = dp.YValues(0)

                Xc0 = x - rotate_x
                Yc0 = y - rotate_y

                dp.XValue = Xc0 * Math.Cos(orient * theta_2) - Yc0 * Math.Sin(orient * theta_2) + rotate_x
                dp.YValues(0) = Xc0 * Math.Sin(orient * theta_2) + Yc0 * Math.Cos(orient * theta_2) + rotate_y
            Next

            'UPDATE THE SHAPE_FORM_DATA ARRAY (LOCATION PARAMETERS)
            x = shape_form_data(i, 1)
            y = shape_form_data(i, 2)

            Xc0 = x - rotate_x
            Yc0 = y - rotate_y

            Xcp = shape_form_data(i, 5)
            Ycp = shape_form_data(i, 6)

            Xc = Xcp - rotate_x
            Yc = Ycp - rotate_y


            shape_form_data(i, 1) = Xc0 * Math.Cos(orient * theta_2) - Yc0 * Math.Sin(orient * theta_2) + rotate_x
            shape_form_data(i, 2) = Xc0 * Math.Sin(orient * theta_2) + Yc0 * Math.Cos(orient * theta_2) + rotate_y
            shape_form_data(i, 5) = Xc * Math.Cos(orient * theta_2) - Yc * Math.Sin(orient * theta_2) + rotate_x
            shape_form_data(i, 6) = Xc * Math.Sin(orient * theta_2) + Yc * Math.Cos(orient * theta_2) + rotate_y

            'UPDATE THE SHAPE_FORM_DATA ARRAYS ANGLE (ALL SHAPES THAT CAN YAVE ANY AMOUNT OF ROTATION ABOUT THEIR CENTERLINE)
            If (shape_types(i) = "Rectangle") Or (shape_types(i) = "Triangle") Then
                ' Same flip-sign rule as in rotate_shape, applied per shape.
                If ((sect_props(i, 19) = -1 And sect_props(i, 20) = 0) Or (sect_props(i, 19) = 0 And sect_props(i, 20) = -1)) Then
                    k = -1
                Else
                    k = 1
                End If
                sect_props(i, 18) = sect_props(i, 18) + k * orient * theta
            End If
            If (shape_types(i) = "Channel") Or (shape_types(i) = "Angle") Or (shape_types(i) = "C") Or (shape_types(i) = "Z") Or (shape_types(i) = "T") Or (shape_types(i) = "I") Or (shape_types(i) = "Hat") Then
                If ((sect_props(i, 19) = -1 And sect_props(i, 20) = 0) Or (sect_props(i, 19) = 0 And sect_props(i, 20) = -1)) Then
                    k = -1
                Else
                    k = 1
                End If
                shape_form_data(i, 13) = shape_form_data(i, 13) + k * orient * theta
            End If

            If shape_types(i) = "Tube" Then
                If shape_form_data(i, 16) <> -500 Then
                    shape_form_data(i, 16) = shape_form_data(i, 16) + orient * theta
                    shape_form_data(i, 17) = shape_form_data(i, 17) + orient * theta
                    If shape_form_data(i, 16) < 0 Then shape_form_data(i, 16) = shape_form_data(i, 16) + 360
                    If shape_form_data(i, 17) < 0 Then shape_form_data(i, 17) = shape_form_data(i, 17) + 360
                    If shape_form_data(i, 16) > 360 Then shape_form_data(i, 16) = shape_form_data(i, 16) - 360 * Math.Truncate(shape_form_data(i, 16) / 360)
                    If shape_form_data(i, 17) > 360 Then shape_form_data(i, 17) = shape_form_data(i, 17) - 360 * Math.Truncate(shape_form_data(i, 17) / 360)
                End If
            End If

            'THEN UPDATE THE PROPZ VALUES AND ADD TO THE CHART
            update_shape_propz(shp)

        Next i

        For k = 1 To num_shapes
            shape_ymin = MAD_Propz.Chart.Series(shape_names(k)).Points.FindMinByValue.YValues(0)
            shape_ymax = MAD_Propz.Chart.Series(shape_names(k)).Points.FindMaxByValue.YValues(0)
            If shape_min_x(k) < xmin Then xmin = shape_min_x(k)
            If shape_max_x(k) > xmax Then xmax = shape_max_x(k)
            If shape_ymin < ymin Then ymin = shape_ymin
            If shape_ymax > ymax Then ymax = shape_ymax
        Next k

        update_propz_tot()
        center_chart()

        'TOGGLE ALL THE OFF ITEMS

        If centroid_toggle = True Then
            toggle_centroid()
            toggle_centroid()
        End If

        If shape_centroids_toggle = True Then
            toggle_shape_centroids()
            toggle_shape_centroids()
        End If

        If principal_toggle = True Then
            toggle_principal()
            toggle_principal()
        End If

        If coord_sys_toggle = True Then
            toggle_coord_sys()
            toggle_coord_sys()
        End If

        If fill_toggle = True Then
            clear_fill()
            fill_shapes()
        End If

        MAD_Propz.Refresh()

    End Sub

    'TRANSLATES ALL SHAPES WITHIN THE CHART WINDOW. 
    Sub translate_all_shapes(ByVal dx As Double, ByVal dy As Double)
        ' Shifts every outline, fill contour and both stored points of every shape by (dx, dy)
        ' with no intersection test, then refreshes each row with update_shape_propz and the
        ' totals and view once.
        Dim i, j As Integer
        Dim shape_ymin, shape_ymax As Double
        Dim dp As DataPoint
        Dim shp As String


        'RESET THE PROGRAM VARIABLES
        xmin = 1.0E+15
        xmax = -1.0E+15
        ymin = 1.0E+15
        ymax = -1.0E+15


        'SHIFT THE SHAPE'S VALUES
        For i = 1 To num_shapes
            shp = shape_names(i)
            For Each dp In MAD_Propz.Chart.Series(shp).Points
                dp.XValue = dp.XValue + dx
                dp.YValues(0) = dp.YValues(0) + dy
            Next

            For Each dp In MAD_Propz.Chart.Series(shp & "_fill").Points
                dp.XValue = dp.XValue + dx
                dp.YValues(0) = dp.YValues(0) + dy
            Next

            'SHIFT THE SHAPE'S SHAPE_FORM_DATA ARRAY
            shape_form_data(i, 1) = shape_form_data(i, 1) + dx
            ' Columns 1, 2, 5 and 6 are the stored points a shift moves; the other columns are
            ' left as they are.
            shape_form_data(i, 2) = shape_form_data(i, 2) + dy
            shape_form_data(i, 5) = shape_form_data(i, 5) + dx
            shape_form_data(i, 6) = shape_form_data(i, 6) + dy

            'THEN UPDATE THE PROPZ VALUES AND ADD TO THE CHART
            update_shape_propz(shp)
        Next i

        For j = 1 To num_shapes
            shape_ymin = MAD_Propz.Chart.Series(shape_names(j)).Points.FindMinByValue.YValues(0)
            shape_ymax = MAD_Propz.Chart.Series(shape_names(j)).Points.FindMaxByValue.YValues(0)
            If shape_min_x(j) < xmin Then xmin = shape_min_x(j)
            If shape_max_x(j) > xmax Then xmax = shape_max_x(j)
            If shape_ymin < ymin Then ymin = shape_ymin
            If shape_ymax > ymax Then ymax = shape_ymax
        Next j

        update_propz_tot()
        center_chart()

        'TOGGLE ALL THE OFF ITEMS
        If centroid_toggle = True Then
            toggle_centroid()
            toggle_centroid()
        End If

        If shape_centroids_toggle = True Then
            toggle_shape_centroids()
            toggle_shape_centroids()
        End If

        If principal_toggle = True Then
            toggle_principal()
            toggle_principal()
        End If

        If coord_sys_toggle = True Then
            toggle_coord_sys()
            toggle_coord_sys()
        End If

        If fill_toggle = True Then
            clear_fill()
            fill_shapes()
        End If

        MAD_Propz.Refresh()
    End Sub

    'TRANSLATES A SHAPE WITHIN THE CHART WINDOW. 
    Sub translate_shape(ByVal shp As String, ByVal dx As Double, ByVal dy As Double)
        Dim i, j As Integer
        Dim shape_ymin, shape_ymax As Double
        Dim dp As DataPoint


        'FIND THE APPROPRIATE SHAPE NUMBER
        For j = 1 To num_shapes
            If shape_names(j) = shp Then Exit For
        Next j


        'SHIFT ALL SERIES ASSOCIATED W/ 'SHAPENAME'
        For Each dp In MAD_Propz.Chart.Series(shp).Points
            dp.XValue = dp.XValue + dx
            dp.YValues(0) = dp.YValues(0) + dy
        Next

        ' Only the outline has moved when the test runs, so a rejected move is undone by
        ' subtracting the same dx and dy from the outline alone.
        If (shape_intersects_another(shp)) Then
            MsgBox("Intersection detected with shape '" & intersected_shape & "'. Translation cancelled.", MsgBoxStyle.Exclamation)

            For Each dp In MAD_Propz.Chart.Series(shp).Points
                dp.XValue = dp.XValue - dx
                dp.YValues(0) = dp.YValues(0) - dy
            Next

            If fill_toggle = True Then
                clear_fill()
                fill_shapes()
            End If

            Exit Sub
        End If

        'RESET THE PROGRAM VARIABLES
        xmin = 1.0E+15
        xmax = -1.0E+15
        ymin = 1.0E+15
        ymax = -1.0E+15

        ' The fill contour and the stored points move only after the test passes.
        For Each dp In MAD_Propz.Chart.Series(shp & "_fill").Points
            dp.XValue = dp.XValue + dx
            dp.YValues(0) = dp.YValues(0) + dy
        Next

        'UPDATE THE SHAPE_FORM_DATA ARRAY
        shape_form_data(j, 1) = shape_form_data(j, 1) + dx
        shape_form_data(j, 2) = shape_form_data(j, 2) + dy
        shape_form_data(j, 5) = shape_form_data(j, 5) + dx
        shape_form_data(j, 6) = shape_form_data(j, 6) + dy

        'THEN UPDATE THE PROPZ VALUES AND ADD TO THE CHART
        update_shape_propz(shp)

        For i = 1 To num_shapes
            shape_ymin = MAD_Propz.Chart.Series(shape_names(i)).Points.FindMinByValue.YValues(0)
            shape_ymax = MAD_Propz.Chart.Series(shape_names(i)).Points.FindMaxByValue.YValues(0)
            If shape_min_x(i) < xmin Then xmin = shape_min_x(i)
            If shape_max_x(i) > xmax Then xmax = shape_max_x(i)
            If shape_ymin < ymin Then ymin = shape_ymin
            If shape_ymax > ymax Then ymax = shape_ymax
        Next i

        update_propz_tot()
        center_chart()

        'TOGGLE ALL THE OFF ITEMS

        If centroid_toggle = True Then
            toggle_centroid()
            toggle_centroid()
        End If

        If shape_centroids_toggle = True Then
            toggle_shape_centroids()
            toggle_shape_centroids()
        End If

        If principal_toggle = True Then
            toggle_principal()
            toggle_principal()
        End If

        If coord_sys_toggle = True Then
            toggle_coord_sys()
            toggle_coord_sys()
        End If

        If fill_toggle = True Then
            fill_shapes()
        End If

        MAD_Propz.Refresh()

    End Sub

    ''' <summary>
    ''' While a shape is edited, a name that another shape has is refused before the edited shape
    ''' is deleted: the message is shown, the name box cleared and focused, and True returned.
    ''' </summary>
    Function name_taken_by_another_shape(ByVal name_box As Control) As Boolean
        For i As Integer = 1 To num_shapes
            ' The shape named in shape_for_editing is skipped, so an edit that keeps its own name
            ' passes.
            If shape_names(i) = name_box.Text And shape_names(i) <> shape_for_editing Then
                MsgBox("Please choose a unique name for this shape.", MsgBoxStyle.Exclamation)
                ' Clearing and focusing the box leaves the dialog open for another name.
                name_box.Text = ""
                name_box.Focus()
                Return True
            End If
        Next
        ' False when no other shape has the name, including when num_shapes is 0.
        Return False
    End Function

    ''' <summary>
    ''' Called as a shape dialog closes. If an edit deleted its shape and no shape took its place,
    ''' because the new geometry failed a check and the dialog was then closed, the section is put
    ''' back as it stood before the edit. Either way the kept copy is dropped.
    ''' </summary>
    Sub restore_shape_for_editing()
        Dim j As Integer
        Dim shape_ymin, shape_ymax As Double

        ' Fewer shapes now than before the delete means the edit removed the shape and added none
        ' in its place; with 3 shapes, a delete leaves 2, and a successful re-add brings back 3,
        ' which skips the restore.
        If kept_series IsNot Nothing AndAlso num_shapes < kept_num_shapes Then
            ' The kept arrays are full clones taken before delete_shape's swap-down, so the
            ' deleted shape returns to its old row and the shape moved into that row returns to
            ' the end; Array.Copy with Length copies every element, running row by row for the
            ' two-dimensional arrays.
            Array.Copy(kept_names, shape_names, kept_names.Length)
            Array.Copy(kept_colors, shape_colors, kept_colors.Length)
            Array.Copy(kept_types, shape_types, kept_types.Length)
            Array.Copy(kept_min_x, shape_min_x, kept_min_x.Length)
            Array.Copy(kept_max_x, shape_max_x, kept_max_x.Length)
            Array.Copy(kept_props, sect_props, kept_props.Length)
            Array.Copy(kept_form_data, shape_form_data, kept_form_data.Length)
            num_shapes = kept_num_shapes
            ' The saved Series objects are added back as they were removed; this must happen
            ' before the extents loop, which reads every shape's series by name.
            MAD_Propz.Chart.Series.Add(kept_series)
            MAD_Propz.Chart.Series.Add(kept_fill)

            ' Extents, totals, view, overlays and fill are then rebuilt in the same order as after
            ' any other change.
            xmin = 1.0E+15
            xmax = -1.0E+15
            ymin = 1.0E+15
            ymax = -1.0E+15
            For j = 1 To num_shapes
                shape_ymin = MAD_Propz.Chart.Series(shape_names(j)).Points.FindMinByValue.YValues(0)
                shape_ymax = MAD_Propz.Chart.Series(shape_names(j)).Points.FindMaxByValue.YValues(0)
                If shape_min_x(j) < xmin Then xmin = shape_min_x(j)
                If shape_max_x(j) > xmax Then xmax = shape_max_x(j)
                If shape_ymin < ymin Then ymin = shape_ymin
                If shape_ymax > ymax Then ymax = shape_ymax
            Next j

            update_propz_tot()
            center_chart()

            If centroid_toggle = True Then
                toggle_centroid()
                toggle_centroid()
            End If

            If shape_centroids_toggle = True Then
                toggle_shape_centroids()
                toggle_shape_centroids()
            End If

            If principal_toggle = True Then
                toggle_principal()
                toggle_principal()
            End If

            If coord_sys_toggle = True Then
                toggle_coord_sys()
                toggle_coord_sys()
            End If

            If fill_toggle = True Then
                clear_fill()
                fill_shapes()
            End If

            MAD_Propz.Refresh()
        End If
        ' Clearing kept_series alone stops any further restore, so a later close cannot restore
        ' twice; the kept arrays stay referenced until the next edit-delete replaces them.
        kept_series = Nothing
    End Sub

    'DELETES A SHAPE WITHIN THE CHART WINDOW. 
    Sub delete_shape(ByVal shp As String)
        Dim i, j As Integer
        Dim shape_ymin, shape_ymax As Double

        'FIND THE SHAPE ARRAY NUMBER
        For j = 1 To num_shapes
            If shape_names(j) = shp Then Exit For
        Next j

        ' An edit deletes its shape before the new geometry is checked, so the section is kept
        ' for restore_shape_for_editing.
        If editing_shape And shp = shape_for_editing Then
            ' Clone gives new arrays with the current values, so the swap-down and clearing below
            ' do not reach the kept copy; the two series are kept by reference before being
            ' removed from the chart.
            kept_names = shape_names.Clone()
            kept_colors = shape_colors.Clone()
            kept_types = shape_types.Clone()
            kept_min_x = shape_min_x.Clone()
            kept_max_x = shape_max_x.Clone()
            kept_props = sect_props.Clone()
            kept_form_data = shape_form_data.Clone()
            kept_num_shapes = num_shapes
            kept_series = MAD_Propz.Chart.Series(shp)
            kept_fill = MAD_Propz.Chart.Series(shp & "_fill")
        End If

        ' The row is removed by moving the last row into it rather than shifting the rest:
        ' deleting B from A, B, C, D leaves A, D, C. Deleting the last row skips the move.
        If j < num_shapes Then
            shape_names(j) = shape_names(num_shapes)
            shape_colors(j) = shape_colors(num_shapes)
            shape_types(j) = shape_types(num_shapes)
            shape_min_x(j) = shape_min_x(num_shapes)
            shape_max_x(j) = shape_max_x(num_shapes)
            ' sect_props columns are moved from 0 and shape_form_data columns from 1, the same
            ' ranges copy_shape copies.
            For i = 0 To UBound(sect_props, 2)
                sect_props(j, i) = sect_props(num_shapes, i)
            Next i
            For i = 1 To UBound(shape_form_data, 2)
                shape_form_data(j, i) = shape_form_data(num_shapes, i)
            Next i
        End If

        ' The old last row is then blanked so no values stay beyond num_shapes.
        shape_names(num_shapes) = vbNullString
        shape_colors(num_shapes) = vbNullString
        shape_types(num_shapes) = vbNullString
        shape_min_x(num_shapes) = 0.0#
        shape_max_x(num_shapes) = 0.0#
        For i = 0 To UBound(sect_props, 2)
            sect_props(num_shapes, i) = 0.0#
        Next i
        For i = 1 To UBound(shape_form_data, 2)
            shape_form_data(num_shapes, i) = 0.0#
        Next i
        num_shapes = num_shapes - 1


        'JUST DELETE THE 'SHAPENAME' SERIES WITHIN THE CHART OBJECT
        MAD_Propz.Chart.Series.Remove(MAD_Propz.Chart.Series(shp))
        MAD_Propz.Chart.Series.Remove(MAD_Propz.Chart.Series(shp & "_fill"))

        ' Removing the centroid series and clearing the prin1 and prin2 points takes the overlays
        ' down; the branches below draw them again for the shapes left.
        If shape_centroids_toggle = True Then MAD_Propz.Chart.Series.Remove(MAD_Propz.Chart.Series("centroids"))
        If centroid_toggle = True Then MAD_Propz.Chart.Series.Remove(MAD_Propz.Chart.Series("centroid"))

        MAD_Propz.Chart.Series("prin1").Points.Clear()
        MAD_Propz.Chart.Series("prin2").Points.Clear()

        ' With no shapes left the axes go back to ±100 in steps of 20 and every value label in
        ' Propz_Row_2 is blanked, in place of recomputing totals.
        If num_shapes = 0 Then
            xmin = 1.0E+15
            xmax = -1.0E+15
            ymin = 1.0E+15
            ymax = -1.0E+15
            MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Maximum = 100
            MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Minimum = -100
            MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Maximum = 100
            MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Minimum = -100
            MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Interval = 20
            MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Interval = 20

            MAD_Propz.Propz_Row_2.Controls("Area_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("xbar_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("ybar_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("Eavg_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("Gavg_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("Ixavg_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("Iyavg_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("Ixyavg_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("Ip_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("EA_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("EIx_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("EIy_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("EIxy_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("EImax_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("EImin_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("theta_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("Rgx_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("Rgy_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("Sx_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("Sy_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("xshr_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("yshr_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("J_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("GJ_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("Cw_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("GCw_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("Kx_value").Text = vbNullString
            MAD_Propz.Propz_Row_2.Controls("Ky_value").Text = vbNullString

            ' The flag is set False just before the call so toggle_coord_sys draws the coordinate
            ' system.
            coord_sys_toggle = False
            toggle_coord_sys()
        Else



            'RESET THE PROGRAM VARIABLES
            xmin = 1.0E+15
            xmax = -1.0E+15
            ymin = 1.0E+15
            ymax = -1.0E+15

            For j = 1 To num_shapes
                shape_ymin = MAD_Propz.Chart.Series(shape_names(j)).Points.FindMinByValue.YValues(0)
                shape_ymax = MAD_Propz.Chart.Series(shape_names(j)).Points.FindMaxByValue.YValues(0)
                If shape_min_x(j) < xmin Then xmin = shape_min_x(j)
                If shape_max_x(j) > xmax Then xmax = shape_max_x(j)
                If shape_ymin < ymin Then ymin = shape_ymin
                If shape_ymax > ymax Then ymax = shape_ymax
            Next j


            'THEN UPDATE THE PROPZ VALUES AND ADD TO THE CHART
            update_propz_tot()

            ' While an edit is in progress the view is not recentred, so it stays put between the
            ' delete and the re-add of the edited shape.
            If editing_shape = False Then center_chart()


            'TOGGLE ALL THE OFF ITEMS
            If centroid_toggle = True Then
                ' Each flag is set False and its toggle called once, which draws that overlay
                ' again after its series were removed above.
                centroid_toggle = False
                toggle_centroid()
            End If

            If shape_centroids_toggle = True Then
                shape_centroids_toggle = False
                toggle_shape_centroids()
            End If

            If principal_toggle = True Then
                principal_toggle = False
                toggle_principal()
            End If

            If coord_sys_toggle = True Then
                coord_sys_toggle = False
                toggle_coord_sys()
            End If

        End If

        If fill_toggle = True Then
            clear_fill()
            fill_shapes()
        End If

        MAD_Propz.Refresh()
    End Sub

    'DELETES ALL SHAPES WITHIN THE CHART WINDOW. 
    Sub delete_section()
        ' Removes every shape's two series and blanks the shape arrays, then resets axes, labels
        ' and the coordinate system the same way delete_shape does when its last shape goes.
        Dim i, j As Integer

        For i = 1 To num_shapes
            MAD_Propz.Chart.Series.Remove(MAD_Propz.Chart.Series(shape_names(i)))
            MAD_Propz.Chart.Series.Remove(MAD_Propz.Chart.Series(shape_names(i) & "_fill"))
            shape_names(i) = vbNullString
            shape_colors(i) = vbNullString
            shape_types(i) = vbNullString
            shape_min_x(i) = 0.0#
            shape_max_x(i) = 0.0#
            ' Only sect_props columns 1 to 16 are zeroed here; column 0, columns above 16 and
            ' shape_form_data keep their values until a new shape writes the row.
            For j = 1 To 16
                sect_props(i, j) = 0.0#
            Next j
        Next i

        ' num_shapes goes to 0 only after the loop, which needs it for its bound.
        num_shapes = 0

        ' The centroid series are removed only while the matching toggle is on.
        If shape_centroids_toggle = True Then MAD_Propz.Chart.Series.Remove(MAD_Propz.Chart.Series("centroids"))
        If centroid_toggle = True Then MAD_Propz.Chart.Series.Remove(MAD_Propz.Chart.Series("centroid"))
        MAD_Propz.Chart.Series("prin1").Points.Clear()
        MAD_Propz.Chart.Series("prin2").Points.Clear()

        xmin = 1.0E+15
        xmax = -1.0E+15
        ymin = 1.0E+15
        ymax = -1.0E+15
        MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Maximum = 100
        MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Minimum = -100
        MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Maximum = 100
        MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Minimum = -100
        MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Interval = 20
        MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Interval = 20

        MAD_Propz.Propz_Row_2.Controls("Area_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("xbar_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("ybar_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("Eavg_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("Gavg_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("Ixavg_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("Iyavg_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("Ixyavg_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("Ip_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("EA_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("EIx_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("EIy_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("EIxy_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("EImax_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("EImin_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("theta_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("Rgx_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("Rgy_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("Sx_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("Sy_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("xshr_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("yshr_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("J_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("GJ_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("Cw_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("GCw_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("Kx_value").Text = vbNullString
        MAD_Propz.Propz_Row_2.Controls("Ky_value").Text = vbNullString

        coord_sys_toggle = False
        toggle_coord_sys()

    End Sub

    'COPIES A SHAPE WITHIN THE CHART WINDOW. 
    Sub copy_shape(ByVal shp As String, ByVal dx As Double, ByVal dy As Double, ByVal copy_name As String)
        Dim i, j As Integer
        Dim shape_ymin, shape_ymax As Double
        Dim dp As DataPoint

        'FIND THE APPROPRIATE SHAPE NUMBER
        For j = 1 To num_shapes
            If shape_names(j) = shp Then Exit For
        Next j


        ' The outline is built first under copy_name, a line of width 3 in the source colour with
        ' every point offset by (dx, dy); the chart refuses a series name already in use, so
        ' copy_name must not name an existing series.
        MAD_Propz.Chart.Series.Add(copy_name)
        MAD_Propz.Chart.Series(copy_name).ChartType = DataVisualization.Charting.SeriesChartType.Line
        MAD_Propz.Chart.Series(copy_name).BorderWidth = 3
        MAD_Propz.Chart.Series(copy_name).Color = MAD_Propz.Chart.Series(shp).Color

        'SHIFT ALL SERIES ASSOCIATED W/ 'SHAPENAME'
        For Each dp In MAD_Propz.Chart.Series(shp).Points
            MAD_Propz.Chart.Series(copy_name).Points.AddXY(dp.XValue + dx, dp.YValues(0) + dy)
        Next

        ' The test runs while copy_name is not yet in shape_names; on a hit only the new outline
        ' series exists, so removing it undoes the copy.
        If (shape_intersects_another(copy_name)) Then
            MsgBox("Copied shape intersects with shape '" & intersected_shape & "'. Copy cancelled.", MsgBoxStyle.Exclamation)

            MAD_Propz.Chart.Series.Remove(MAD_Propz.Chart.Series(copy_name))


            If fill_toggle = True Then
                clear_fill()
                fill_shapes()
            End If

            Exit Sub
        End If

        'RESET THE PROGRAM VARIABLES
        xmin = 1.0E+15
        xmax = -1.0E+15
        ymin = 1.0E+15
        ymax = -1.0E+15

        ' The fill contour is copied as circle markers of size small_contour_marker_size in the
        ' source colour, offset like the outline.
        MAD_Propz.Chart.Series.Add(copy_name & "_fill")
        MAD_Propz.Chart.Series(copy_name & "_fill").ChartType = DataVisualization.Charting.SeriesChartType.Point
        MAD_Propz.Chart.Series(copy_name & "_fill").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        MAD_Propz.Chart.Series(copy_name & "_fill").MarkerSize = small_contour_marker_size
        MAD_Propz.Chart.Series(copy_name & "_fill").MarkerBorderWidth = 0
        MAD_Propz.Chart.Series(copy_name & "_fill").MarkerColor = MAD_Propz.Chart.Series(shp).Color


        For Each dp In MAD_Propz.Chart.Series(shp & "_fill").Points
            MAD_Propz.Chart.Series(copy_name & "_fill").Points.AddXY(dp.XValue + dx, dp.YValues(0) + dy)
        Next

        'ADD THE COPIED SHAPE TO THE SHAPE_FORM_DATA, SHAPE_COLORS, SHAPE_TYPES AND SHAPES ARRAYS
        num_shapes = num_shapes + 1
        ' The copy takes row num_shapes + 1, so the arrays need room for it, and every sect_props
        ' and shape_form_data column is copied from the source row.
        shape_names(num_shapes) = copy_name
        shape_colors(num_shapes) = shape_colors(j)
        shape_types(num_shapes) = shape_types(j)
        For i = 1 To UBound(shape_form_data, 2)
            shape_form_data(num_shapes, i) = shape_form_data(j, i)
        Next i
        For i = 0 To UBound(sect_props, 2)
            sect_props(num_shapes, i) = sect_props(j, i)
        Next i
        ' update_shape_propz finds the copy by name now that shape_names holds it, and recomputes
        ' columns 2 to 15 and the x extents from the offset outline; the stored points are shifted
        ' after it, which works because it does not read shape_form_data.
        update_shape_propz(copy_name)

        'UPDATE THE SHAPE_FORM_DATA ARRAY'S LOCATION PARAMETERS
        shape_form_data(num_shapes, 1) = shape_form_data(j, 1) + dx
        shape_form_data(num_shapes, 2) = shape_form_data(j, 2) + dy
        shape_form_data(num_shapes, 5) = shape_form_data(j, 5) + dx
        shape_form_data(num_shapes, 6) = shape_form_data(j, 6) + dy

        ' The extents pass now includes the copy at row num_shapes.
        For i = 1 To num_shapes
            shape_ymin = MAD_Propz.Chart.Series(shape_names(i)).Points.FindMinByValue.YValues(0)
            shape_ymax = MAD_Propz.Chart.Series(shape_names(i)).Points.FindMaxByValue.YValues(0)
            If shape_min_x(i) < xmin Then xmin = shape_min_x(i)
            If shape_max_x(i) > xmax Then xmax = shape_max_x(i)
            If shape_ymin < ymin Then ymin = shape_ymin
            If shape_ymax > ymax Then ymax = shape_ymax
        Next i

        update_propz_tot()
        center_chart()
        'TOGGLE ALL THE OFF ITEMS

        If centroid_toggle = True Then
            toggle_centroid()
            toggle_centroid()
        End If

        If shape_centroids_toggle = True Then
            toggle_shape_centroids()
            toggle_shape_centroids()
        End If

        If principal_toggle = True Then
            toggle_principal()
            toggle_principal()
        End If

        If coord_sys_toggle = True Then
            toggle_coord_sys()
            toggle_coord_sys()
        End If

        If fill_toggle = True Then
            fill_shapes()
        End If

        MAD_Propz.Refresh()

    End Sub
End Module
