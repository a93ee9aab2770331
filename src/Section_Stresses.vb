Module Section_Stresses
    ''' <summary>
    ''' Rebuilds every stress and strain array, the extremes and the point colours from sect_props
    ''' and sect_loads. sect_stress_points is counted afresh for each shape on every call.
    ''' </summary>
    Sub calc_stresses()
        '
        ' Application W,
        ' from (0,0)
        ' at intervals of 
        ' xint, yint. 
        ' Calculate stresses at
        ' all points on interior 
        ' Updates stresses,
        ' strains and chart.
        '
        Dim l As Integer, k As Integer
        Dim xcoord As Double, ycoord As Double
        Dim a As Double, b As Double
        Dim ymin As Double, ymax As Double
        Dim xmin As Double, xmax As Double
        Dim xint As Double, yint As Double
        Dim ixx As Double, iyy As Double, ixy As Double
        Dim section_EA As Double, i As Integer
        Dim shape_E As Double
        Dim x_bar As Double, y_bar As Double
        Dim Pz As Double, Mx As Double, M_y As Double
        Dim sigzz_val As Double, epszz_val As Double
        Dim PlotPoint As DataVisualization.Charting.DataPoint

        Dim num_colors As Integer
        Dim color(9) As String


        '
        '
        ' Initialize extreme
        ' value variables for
        ' stresses and strains
        '
        sigzz_min = 1.0E+15
        ' These starting values assume every magnitude is below 1e15. If no point is produced, the
        ' labels and sect_stress keep these sentinels.
        sigzz_max = -1.0E+15
        epszz_min = 1.0E+15
        epszz_max = -1.0E+15
        point_index = 0

        ' The locals xmin, xmax, ymin and ymax shadow the globals, so the grid spacing must name
        ' Global_Variables explicitly. Dropping the prefix would divide zeros that have not been
        ' set yet.
        xint = (Global_Variables.xmax - Global_Variables.xmin) / res_x
        yint = (Global_Variables.ymax - Global_Variables.ymin) / res_y

        '
        '
        ' Clear stress/strain points
        ' from plot.
        '
        MAD_Propz.Chart.Series("sigzz").Points.Clear()
        MAD_Propz.Chart.Series("epszz").Points.Clear()

        '
        '
        ' Grab section properties needed
        ' for stress/strain calculations.
        '
        ixx = sect_props(0, 8)
        iyy = sect_props(0, 9)
        ixy = sect_props(0, 10)
        section_EA = sect_props(0, 7)
        x_bar = sect_props(0, 2)
        y_bar = sect_props(0, 3)

        '
        ' Grab section loads needed
        ' for stress/strain loading.
        '
        Pz = sect_loads(3)
        Mx = sect_loads(4)
        M_y = sect_loads(5)
        '
        '
        ' Calculate section stresses
        ' for each shape in 
        ' section.
        '
        For l = 1 To num_shapes
            '
            ' Bounds of the lth shape.
            '
            xmin = shape_min_x(l)
            xmax = shape_max_x(l)
            ' The y bounds come from the plotted boundary points of the series, while the x bounds
            ' come from shape_min_x and shape_max_x.
            ymin = MAD_Propz.Chart.Series(shape_names(l)).Points.FindMinByValue().YValues(0)
            ymax = MAD_Propz.Chart.Series(shape_names(l)).Points.FindMaxByValue().YValues(0)
            ' shape_E is this shape's own value and scales each stress. section_EA is the
            ' whole-section value used for the axial term. For example, a strain of 3 with
            ' shape_E 200 gives sigzz 0.6.
            shape_E = sect_props(l, 0)
            sect_stress_points(l) = 0

            '
            ' Extract stress points
            ' in ith member of series
            ' 'shape_names(l)' .
            '
            For Each PlotPoint In MAD_Propz.Chart.Series(shape_names(l)).Points
                xcoord = PlotPoint.XValue
                ycoord = PlotPoint.YValues(0)
                ' a and b are measured from the point to the centroid, not the reverse, and the
                ' strain expression is written for that sign. The bending terms divide by ixx*iyy
                ' - ixy^2. If that is zero, the Double division gives Infinity or NaN and does not
                ' throw.
                a = x_bar - xcoord
                b = y_bar - ycoord
                '
                ' Calculate strains/stresses
                '
                epszz_val = Stress_Adj * (1000 * (-((-M_y * ixx - Mx * ixy) / (ixx * iyy - ixy ^ 2)) * a - ((Mx * iyy + M_y * ixy) / (ixx * iyy - ixy ^ 2)) * b) + 1000 * Pz / section_EA)

                '
                ' Calculate sigma zz
                ' Based on localized
                ' area.
                '
                sigzz_val = epszz_val * shape_E / 1000

                '
                ' Save stresses and strains
                '
                sigzz(point_index) = sigzz_val
                epszz(point_index) = epszz_val
                '
                ' Store x,y coordinates of
                ' stresses and
                ' x,y coordinates of strains
                ' in their respective
                ' Coordinates arrays.
                '
                stress_point_shape(point_index) = l
                ' point_index runs on across all shapes and is not reset inside the loop. The
                ' global arrays must hold every boundary and grid point of every shape, or the
                ' store throws IndexOutOfRangeException. Calc_Region_Loading reads
                ' stress_point_shape back to find each point's shape.
                sigzz_xcoord(point_index) = xcoord
                sigzz_ycoord(point_index) = ycoord
                epszz_xcoord(point_index) = xcoord
                epszz_ycoord(point_index) = ycoord
                '
                ' Keep track of how many points
                ' we have added to the chart
                ' or rather how many unique 
                ' stresses/strains have been
                ' calculated. When we do the 
                ' average area for region 
                ' calculations for sigzz, this
                ' count will depend on how many
                ' points from each shape are 
                ' in the boundary.
                '
                point_index = point_index + 1

                '
                ' Keep track of how many
                ' stress points in a 
                ' member of a series.
                '
                sect_stress_points(l) = sect_stress_points(l) + 1
                '
                ' Is new stress the smallest
                ' or the largest?
                '
                If sigzz_val < sigzz_min Then
                    sigzz_min = sigzz_val
                End If
                If sigzz_val > sigzz_max Then
                    sigzz_max = sigzz_val
                End If
                '
                '
                ' Is new strain the smallest
                ' or the largest?
                '
                If epszz_val < epszz_min Then
                    epszz_min = epszz_val
                End If
                If epszz_val > epszz_max Then
                    epszz_max = epszz_val
                End If
            Next
            '
            ' Solve interior points
            ' of polygon connecting 
            ' points on the boundary.
            '
            ' xcoord and ycoord are
            ' the Cartesian point
            ' coordinates for holding
            ' 'xint' and 'yint' are
            ' intervals in x and y
            ' and are also Cartesian
            ' coordinates.
            '
            For xcoord = xmin To xmax Step xint
                ' The Double step must be positive, because a zero step never moves the counter.
                ' Rounding in the step can also leave out the last row or column at ymax or xmax.
                For ycoord = ymin To ymax Step yint
                    '
                    ' Is the point inside
                    ' the polygon?
                    '
                    If Point_in_Chart_Polygon(xcoord, ycoord, MAD_Propz.Chart.Series(shape_names(l))) Then
                        '
                        ' Calculate strains/stresses
                        '
                        a = x_bar - xcoord
                        b = y_bar - ycoord
                        ' This must stay identical to the boundary-point expression above.
                        ' Otherwise the extremes and colour bands mix two formulas.
                        epszz_val = Stress_Adj * (1000 * (-((-M_y * ixx - Mx * ixy) / (ixx * iyy - ixy ^ 2)) * a - ((Mx * iyy + M_y * ixy) / (ixx * iyy - ixy ^ 2)) * b) + 1000 * Pz / section_EA)

                        '
                        ' Calculate sigma zz
                        ' Based on localized
                        ' area.
                        '
                        sigzz_val = (epszz_val * shape_E) / 1000
                        sigzz(point_index) = sigzz_val
                        sigzz_xcoord(point_index) = xcoord
                        sigzz_ycoord(point_index) = ycoord
                        epszz(point_index) = epszz_val
                        epszz_xcoord(point_index) = xcoord
                        epszz_ycoord(point_index) = ycoord
                        '
                        ' Identify which shape 
                        ' the current stress 
                        ' points belongs to.
                        '
                        stress_point_shape(point_index) = l
                        '
                        ' Keep track of how many points
                        ' we have added to the chart
                        ' or rather how many unique 
                        ' stresses/strains have been
                        ' calculated. When we do the 
                        ' average area for region 
                        ' calculations for sigzz, this
                        ' count will depend on how many
                        ' points from each shape are 
                        ' in the boundary.
                        '
                        point_index = point_index + 1

                        '
                        ' Keep track of how many
                        ' stress points in a 
                        ' member of a series.
                        '
                        sect_stress_points(l) = sect_stress_points(l) + 1
                        '
                        ' Is new stress the smallest
                        ' or the largest?
                        '
                        If sigzz_val < sigzz_min Then
                            sigzz_min = sigzz_val
                        End If
                        If sigzz_val > sigzz_max Then
                            sigzz_max = sigzz_val
                        End If
                        '
                        '
                        ' Is new strain the smallest
                        ' or the largest?
                        '
                        If epszz_val < epszz_min Then
                            epszz_min = epszz_val
                        End If
                        If epszz_val > epszz_max Then
                            epszz_max = epszz_val
                        End If


                    Else
                        '
                        ' Point is outside region
                        ' so skip.
                        '

                    End If
                Next
            Next

        Next

        '
        ' Update UI 
        ' Show min and max stresses/strains.
        ' Colored arrays use 'sigzz_min' and 'sigzz_max'
        ' as well as 'epszz_min' and 'epszz_max' to 
        ' calculate color intervals.
        '
        MAD_Propz.stress_row2.Controls("sigxz_min_value").Text = "Coming Soon"
        MAD_Propz.stress_row3.Controls("sigxz_max_value").Text = "Coming Soon"
        MAD_Propz.stress_row2.Controls("sigyz_min_value").Text = "Coming Soon"
        MAD_Propz.stress_row3.Controls("sigyz_max_value").Text = "Coming Soon"
        '
        ' Save sigzz in Global_Variables
        MAD_Propz.stress_row2.Controls("sigzz_min_value").Text = Format(sigzz_min, "0.000e+0")
        MAD_Propz.stress_row3.Controls("sigzz_max_value").Text = Format(sigzz_max, "0.000e+0")
        ' The maximum goes in the lower slot: 5 and 7 hold the maxima, 6 and 8 the minima.
        sect_stress(5) = sigzz_max
        sect_stress(6) = sigzz_min
        ' Save epszz in Global_Variables
        MAD_Propz.stress_row2.Controls("epszz_min_value").Text = Format(epszz_min, "0.000e+0")
        MAD_Propz.stress_row3.Controls("epszz_max_value").Text = Format(epszz_max, "0.000e+0")
        sect_stress(7) = epszz_max
        sect_stress(8) = epszz_min
        ' Twist not yet calculated
        MAD_Propz.twist_row2.Controls("twist_value").Text = "Coming Soon"

        '
        '
        ' Create color strings
        ' from hi to low for
        ' high contrast.
        '
        ' Color(0) unused!!!
        color(1) = "#FF0000"
        color(2) = "#FF6600"
        color(3) = "#FF9900"
        color(4) = "#FFCC00"
        color(5) = "#FFCC99"
        color(6) = "#FFFFCC"
        color(7) = "#CCFFCC"
        color(8) = "#99CCFF"
        color(9) = "#3366FF"

        ' scale_sig(0) unused
        ' scale_eps(0) unused
        scale_sig(1) = sigzz_min
        scale_eps(1) = epszz_min
        scale_sig(10) = sigzz_max
        scale_eps(10) = epszz_max

        '
        ' Calculate color intervals
        '
        For l = 2 To 9
            ' The range is cut into nine equal bands. With sigzz_min 0 and sigzz_max 9,
            ' scale_sig(2) to scale_sig(9) are 1 to 8. A stress of 0.5 then gets color(1) and 8.5
            ' gets color(9). If min equals max, every edge equals min and every point gets
            ' color(1).
            scale_sig(l) = scale_sig(l - 1) + (sigzz_max - sigzz_min) / 9
        Next

        For l = 2 To 9
            scale_eps(l) = scale_eps(l - 1) + (epszz_max - epszz_min) / 9
        Next


        '
        ' Assign colors to points
        '
        For i = 0 To point_index - 1
            '
            ' Check if either extreme
            ' is in current section
            '
            If sigzz(i) = sigzz_max Then
                ' If several points tie, the last one found keeps the index. When max equals min
                ' both indexes are set, so neither is left from an earlier section.
                sigzz_max_index = i
            End If
            If sigzz(i) = sigzz_min Then
                sigzz_min_index = i
            End If

            '
            ' Define color for point
            ' relative to stress extremes
            ' and color scale
            '
            For k = 2 To 9
                If sigzz(i) <= scale_sig(k) Then
                    sigzz_colors(i) = color(k - 1)
                    sigzz_colors_alt(i) = color(10 - (k - 1))
                    Exit For
                End If
            Next
            ' After a For loop runs to its end without Exit For, VB leaves k at 10. So k = 10 here
            ' means the stress lies above scale_sig(9) and gets the top band colour, color(9),
            ' with color(1) as its alternate.
            If k = 10 Then
                sigzz_colors(i) = color(9)
                sigzz_colors_alt(i) = color(1)
            End If


            '
            ' Check if either extreme
            ' is in current section
            '
            If epszz(i) = epszz_max Then
                epszz_max_index = i
            End If
            If epszz(i) = epszz_min Then
                epszz_min_index = i
            End If

            '
            ' Define color for point
            ' relative to stress extremes
            ' and color scale
            '
            For k = 2 To 9
                If epszz(i) <= scale_eps(k) Then
                    epszz_colors(i) = color(k - 1)
                    epszz_colors_alt(i) = color(10 - (k - 1))
                    Exit For
                End If
            Next
            If k = 10 Then
                epszz_colors(i) = color(9)
                epszz_colors_alt(i) = color(1)
            End If
        Next

    End Sub

    ''' <summary>
    ''' The selected list text must match an entry in shape_names. Pz, Mx and My start at zero on
    ''' each call because VB zero-initialises locals.
    ''' </summary>
    Sub Calc_Shape_Loading()
        '
        ' Calculate statistics 
        ' only applied to a
        ' single section member 
        ' within the Chart.Series.
        '
        ' Display statistics on
        ' Query dialog form.
        '
        Dim shape_area As Double, Pz As Double, Mx As Double, M_y As Double
        Dim sigzz_min As Double, sigzz_avg As Double, sigzz_max As Double
        Dim epszz_min As Double, epszz_avg As Double, epszz_max As Double
        Dim sigzz_calc As Double
        Dim shape_name As String
        Dim area_per_point As Double, shape_E As Double
        Dim x_bar As Double, y_bar As Double
        Dim index As Integer, k As Integer
        Dim xint As Double, yint As Double
        Dim xcoord As Double, ycoord As Double

        '
        '
        ' Initialize disregarded
        ' section loadings.
        '
        shape_area = 0

        '
        ' Define variables for 
        ' searching for extreme
        ' stresses and strains.
        '
        sigzz_min = 1.0E+15
        sigzz_max = -1.0E+15
        epszz_min = 1.0E+15
        epszz_max = -1.0E+15

        '
        '
        ' Save name of shape 
        ' from Shape_Loading_Query
        '
        shape_name = Shape_Loading_Query.Shape_List_Selection.Text

        '
        ' Find intervals in x
        ' and y to check for 
        ' matching stresses/strains
        ' from calc_stresses sub.
        '
        xint = (xmax - xmin) / res_x
        yint = (ymax - ymin) / res_y
        '
        ' Find index of shape_name
        '
        For index = 1 To num_shapes
            ' If no name matches, the loop finishes with index at num_shapes + 1, and that index
            ' is used below.
            If shape_names(index) = shape_name Then
                Exit For
            End If
        Next
        '
        ' Save current shape's E
        ' Coordinates of centroid
        '  and area per point
        '
        shape_E = sect_props(index, 0)
        x_bar = sect_props(index, 2)
        y_bar = sect_props(index, 3)

        ' This is the share of the shape's sect_props(index, 1) carried by one stress point. For
        ' example, 12 over 48 points gives 0.25 per point. A count of zero gives Infinity, because
        ' the division is done in Double.
        area_per_point = sect_props(index, 1) / sect_stress_points(index)

        ' A stored point counts only if it lies in the selected shape's polygon and passes the 1%
        ' ratio test below. calc_stresses makes sigzz/epszz equal to the producing shape's
        ' sect_props(l, 0)/1000. A point with zero strain gives a NaN or Infinity ratio, so it is
        ' never counted.
        For k = 0 To point_index - 1
            '
            ' Save x and y coordinates
            ' of points searching.
            '
            xcoord = sigzz_xcoord(k)
            ycoord = sigzz_ycoord(k)
            '
            ' If current point 
            ' is in current shape then continue
            '
            If Point_in_Chart_Polygon(xcoord, ycoord, MAD_Propz.Chart.Series(shape_name)) Then

                '
                ' Grab k'th point on section
                '
                sigzz_calc = 1000 * (sigzz(k) / epszz(k))
                '
                ' Check if calculated
                ' sigzz is within 1%
                ' of reference sigzz.
                '
                If Math.Abs((sigzz_calc - shape_E) / shape_E) < 0.01 Then
                    '
                    '
                    ' Sum section loadings
                    '
                    ' Parallel axis theorem used here to 
                    ' adjust for distance between the k'th 
                    ' point on the section and the sect centroid
                    '
                    Pz += area_per_point * sigzz(k) / Stress_Adj
                    ' Moments are taken about this shape's own centroid, (x_bar, y_bar). Dividing
                    ' by Stress_Adj removes the scaling that calc_stresses applied, so the loads
                    ' come out unscaled. My is subtracted to keep its sign convention.
                    Mx += area_per_point * (sigzz(k) / Stress_Adj) * (ycoord - y_bar)
                    M_y -= area_per_point * (sigzz(k) / Stress_Adj) * (xcoord - x_bar)
                    shape_area += area_per_point
                    '
                    ' Update extreme stress values
                    '
                    If sigzz(k) < sigzz_min Then
                        sigzz_min = sigzz(k)
                    End If
                    If sigzz(k) > sigzz_max Then
                        sigzz_max = sigzz(k)
                    End If
                    '
                    ' Update extreme strain value
                    '
                    If epszz(k) < epszz_min Then
                        epszz_min = epszz(k)
                    End If
                    If epszz(k) > epszz_max Then
                        epszz_max = epszz(k)
                    End If
                Else
                    '
                    ' Current sigzz not
                    ' calculated from 
                    ' current shape so skip.
                    '

                End If

            Else
                '
                ' Point k not in shape 
                ' so go on to next point 
                ' on section.
                '

            End If
        Next
        '
        ' Set area to add to
        ' field element-wise
        ' with area.
        '
        shape_area = sect_props(index, 1)
        ' The load sums had Stress_Adj removed, so it is multiplied back here. That keeps the
        ' average in the same scaled units as the stored sigzz.
        sigzz_avg = (Pz / shape_area) * Stress_Adj
        epszz_avg = (1000 * sigzz_avg) / shape_E

        '
        ' Update labels on form.
        '
        Shape_Loading_Query.Area.Text = Format(shape_area, "0.000e+0")
        '
        ' Load statistics
        Shape_Loading_Query.Pz.Text = Format(Pz, "0.000e+0")
        Shape_Loading_Query.Vx.Text = "Coming Soon"
        Shape_Loading_Query.Vy.Text = "Coming Soon"
        Shape_Loading_Query.Mx.Text = Format(Mx, "0.000e+0")
        Shape_Loading_Query.My_.Text = Format(M_y, "0.000e+0")
        Shape_Loading_Query.Mz.Text = "Coming Soon"
        ' Stress statistics
        Shape_Loading_Query.sigzz_min.Text = Format(sigzz_min, "0.000e+0")
        Shape_Loading_Query.sigzz_avg.Text = Format(sigzz_avg, "0.000e+0")
        Shape_Loading_Query.sigzz_max.Text = Format(sigzz_max, "0.000e+0")
        Shape_Loading_Query.epszz_min.Text = Format(epszz_min, "0.000e+0")
        Shape_Loading_Query.epszz_avg.Text = Format(epszz_avg, "0.000e+0")
        Shape_Loading_Query.epszz_max.Text = Format(epszz_max, "0.000e+0")
        Shape_Loading_Query.sigxz_min.Text = "Coming Soon"
        Shape_Loading_Query.sigxz_avg.Text = "Coming Soon"
        Shape_Loading_Query.sigxz_max.Text = "Coming Soon"
        Shape_Loading_Query.sigyz_min.Text = "Coming Soon"
        Shape_Loading_Query.sigyz_avg.Text = "Coming Soon"
        Shape_Loading_Query.sigyz_max.Text = "Coming Soon"

    End Sub

    ''' <summary>
    ''' Needs the "region" series already drawn, and the arrays and stress_point_shape filled by
    ''' calc_stresses. Points are matched by position only, so overlapping shapes all contribute.
    ''' </summary>
    Sub Calc_Region_Loading()
        '
        '
        ' Calculate statistics on stresses
        ' and strains particular to 
        ' selected region determined by
        ' it's boundary.
        '
        Dim shape_E As Double, area_per_point As Double
        Dim x_bar As Double, y_bar As Double, Pz As Double, Mx As Double, M_y As Double
        Dim weight_sum As Double, weight_x_sum As Double, weight_y_sum As Double
        Dim sigzz_min As Double, sigzz_avg As Double, sigzz_max As Double
        Dim epszz_min As Double, epszz_avg As Double, epszz_max As Double
        Dim epszz_sum As Double
        Dim total_area As Double, index As Integer, k As Integer
        Dim point_tally_stress As Integer
        Dim xint As Double, yint As Double, xcoord As Double, ycoord As Double

        '
        ' Initialize disregarded
        ' section loadings.
        '
        total_area = 0

        '
        ' Define variables for 
        ' searching for extreme
        ' stresses.
        '
        sigzz_min = 1.0E+15
        sigzz_max = -1.0E+15
        epszz_min = 1.0E+15
        epszz_max = -1.0E+15
        xint = (xmax - xmin) / res_x
        yint = (ymax - ymin) / res_y

        point_tally_stress = 0
        '
        ' For every stress point in 
        ' region, match and add sum
        ' loading statistics.
        '
        For k = 0 To point_index - 1
            '
            ' Is the stress point
            ' inside the region?
            '
            If Point_in_Chart_Polygon(sigzz_xcoord(k), sigzz_ycoord(k), MAD_Propz.Chart.Series("region")) Then
                '
                ' Grab x and y coordinates 
                ' of current stress point.
                '
                xcoord = sigzz_xcoord(k)
                ycoord = sigzz_ycoord(k)
                '
                ' Identify which shape 
                ' the current stress 
                ' points belongs to.
                '
                index = stress_point_shape(k)
                '
                ' Get shape E in current region
                ' from global shape index.
                ' 
                shape_E = sect_props(index, 0)
                '
                ' Add points to respective series.
                '
                MAD_Propz.Chart.Series("sigzz").Points.AddXY(sigzz_xcoord(k), sigzz_ycoord(k))
                MAD_Propz.Chart.Series("sigzz").MarkerColor = Color.Gray
                '
                ' Grab area per point of
                ' shape from shape index
                '
                area_per_point = sect_props(index, 1) / sect_stress_points(index)
                '
                ' Sum loadings for section
                '
                Pz += area_per_point * sigzz(k) / Stress_Adj
                Mx += area_per_point * (sigzz(k) / Stress_Adj) * ycoord
                M_y -= area_per_point * (sigzz(k) / Stress_Adj) * xcoord
                ' The same weights feed the centroid used to shift the moments below. total_area
                ' sums the shares only, without the shape E.
                weight_sum += shape_E * area_per_point
                weight_x_sum += shape_E * area_per_point * xcoord
                weight_y_sum += shape_E * area_per_point * ycoord
                total_area += area_per_point
                '
                ' Keep track of the number of points
                '
                point_tally_stress += 1
                epszz_sum += epszz(k)
                '
                ' Update extreme stress values
                '
                If sigzz(k) < sigzz_min Then
                    sigzz_min = sigzz(k)
                End If
                If sigzz(k) > sigzz_max Then
                    sigzz_max = sigzz(k)
                End If
                '
                ' Update extreme strain value
                '
                If epszz(k) < epszz_min Then
                    epszz_min = epszz(k)
                End If
                If epszz(k) > epszz_max Then
                    epszz_max = epszz(k)
                End If
            End If
        Next

        '
        ' Parallel axis theorem used here to 
        ' move moments to the weighted
        ' centroid of the region.
        '
        x_bar = weight_x_sum / weight_sum
        ' Each point is weighted by shape E times its per-point share. For example, a weight of
        ' 1 at x = 0 and a weight of 3 at x = 4 give x_bar = 3. With no points in the region, this
        ' is 0/0 and gives NaN.
        y_bar = weight_y_sum / weight_sum

        ' Mx and My were summed about (0,0). Removing Pz times the weighted centroid moves them to
        ' that centroid, using the same opposite sign for My as in the sum.
        Mx -= Pz * y_bar
        M_y += Pz * x_bar

        '
        ' Calculate average stresses
        '
        sigzz_avg = (Pz / total_area) * Stress_Adj
        ' With no points in the region, this is 0/0 in Double and gives NaN, not an exception.
        epszz_avg = epszz_sum / point_tally_stress

        '
        ' Update labels on form.
        '
        Shape_Loading_Query.Area.Text = Format(total_area, "0.000e+0")
        '
        ' Load statistics
        Shape_Loading_Query.Pz.Text = Format(Pz, "0.000e+0")
        Shape_Loading_Query.Vx.Text = "Coming Soon"
        Shape_Loading_Query.Vy.Text = "Coming Soon"
        Shape_Loading_Query.Mx.Text = Format(Mx, "0.000e+0")
        Shape_Loading_Query.My_.Text = Format(M_y, "0.000e+0")
        Shape_Loading_Query.Mz.Text = "Coming Soon"
        ' Stress statistics
        Shape_Loading_Query.sigzz_min.Text = Format(sigzz_min, "0.000e+0")
        Shape_Loading_Query.sigzz_avg.Text = Format(sigzz_avg, "0.000e+0")
        Shape_Loading_Query.sigzz_max.Text = Format(sigzz_max, "0.000e+0")
        Shape_Loading_Query.epszz_min.Text = Format(epszz_min, "0.000e+0")
        Shape_Loading_Query.epszz_avg.Text = Format(epszz_avg, "0.000e+0")
        Shape_Loading_Query.epszz_max.Text = Format(epszz_max, "0.000e+0")
        Shape_Loading_Query.sigxz_min.Text = "Coming Soon"
        Shape_Loading_Query.sigxz_avg.Text = "Coming Soon"
        Shape_Loading_Query.sigxz_max.Text = "Coming Soon"
        Shape_Loading_Query.sigyz_min.Text = "Coming Soon"
        Shape_Loading_Query.sigyz_avg.Text = "Coming Soon"
        Shape_Loading_Query.sigyz_max.Text = "Coming Soon"
        '
        ' Update Main-form plots and
        ' display statistics
        '
        ' Update lines in plot
        '
        MAD_Propz.Refresh()
        ' Refresh paints straight away, so the grey region markers are drawn. Sleep then holds the
        ' UI thread for 700 ms so they stay visible before the series are cleared. The form takes
        ' no input during that time.
        Threading.Thread.Sleep(700)

        ' Both series are emptied so the next region query starts with no boundary and no grey
        ' markers. num_region_points is reset along with them.
        MAD_Propz.Chart.Series("region").Points.Clear()
        MAD_Propz.Chart.Series("sigzz").Points.Clear()

        num_region_points = 0
    End Sub

    Sub clear_all_loads()
        '
        '
        ' Clear out load array
        '
        sect_loads(1) = 0
        ' calc_stresses reads indices 3 to 5 as Pz, Mx and My.
        sect_loads(2) = 0
        sect_loads(3) = 0
        sect_loads(4) = 0
        sect_loads(5) = 0
        sect_loads(6) = 0

        '
        ' Reset section load values
        '
        MAD_Propz.Loads_row2.Controls("Vx_value").Text = Nothing
        MAD_Propz.Loads_row2.Controls("Vy_value").Text = Nothing
        MAD_Propz.Loads_row2.Controls("Pz_value").Text = Nothing
        MAD_Propz.Loads_row2.Controls("Mx_value").Text = Nothing
        MAD_Propz.Loads_row2.Controls("My_value").Text = Nothing
        MAD_Propz.Loads_row2.Controls("Mz_value").Text = Nothing
        '
        ' Reset stress values
        '
        MAD_Propz.stress_row2.Controls("sigzz_min_value").Text = Nothing
        MAD_Propz.stress_row3.Controls("sigzz_max_value").Text = Nothing
        MAD_Propz.stress_row2.Controls("epszz_min_value").Text = Nothing
        MAD_Propz.stress_row3.Controls("epszz_max_value").Text = Nothing
        MAD_Propz.stress_row2.Controls("sigxz_min_value").Text = Nothing
        MAD_Propz.stress_row3.Controls("sigxz_max_value").Text = Nothing
        MAD_Propz.stress_row2.Controls("sigyz_min_value").Text = Nothing
        MAD_Propz.stress_row3.Controls("sigyz_max_value").Text = Nothing
        MAD_Propz.twist_row2.Controls("twist_value").Text = Nothing
        '
        ' Reset stress and strain
        ' data in plot. Erase
        ' data in series and legend.
        '
        clear_stress_strain_plots()
        '
        ' Reset extreme stress
        ' and strain values
        '
        sigzz_min = 1.0E+15
        sigzz_max = -1.0E+15
        epszz_min = 1.0E+15
        epszz_max = -1.0E+15

        '
        ' Reset number of stress and strain
        ' points for every member of array
        '
        Dim l As Integer
        For l = 1 To num_shapes
            ' The per-shape point counts go back to zero; the average shares divide by them.
            sect_stress_points(l) = 0
        Next

        '
        ' Only erase results if loading
        ' form is invisible.
        '
        If Loading.Visible = False Then
            ' Batch results are kept while the Loading form is shown.
            clear_batch_results()
        End If
    End Sub

    Sub clear_batch_results()

        Dim i As Integer, j As Integer

        '
        ' Erase all batch results
        '
        For i = 1 To 5000
            For j = 1 To 24
                ' Entries are reset to 1, not 0. The bounds 5000 and 24 must not exceed the
                ' declared size of batch_results.
                batch_results(i, j) = 1
            Next
        Next
        batch_results_num = 0

    End Sub
End Module
