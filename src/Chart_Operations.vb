Imports System.Windows.Forms.DataVisualization.Charting

Module Chart_Operations

    ' Where the chart stood before make_chart_big first enlarged it; empty while it is small.
    Private small_chart_bounds As Rectangle

    ''' <summary>
    ''' Returns True at the first other shape whose polygon meets shp and stores that shape's name
    ''' in intersected_shape; later shapes are not checked. When none meets it, the result is False
    ''' and intersected_shape keeps its earlier value.
    ''' </summary>
    Function shape_intersects_another(ByVal shp As String)


        ' Returns True if the topmost shape intersects the current one

        Dim first_point As DataVisualization.Charting.DataPoint
        Dim other_shape As Series
        Dim shape As Series

        shape = MAD_Propz.Chart.Series(shp)

        ' Shape information
        Dim x0 = shape.Points(1).XValue
        Dim y0 = shape.Points(1).YValues(0)


        ' Check if any topmost shape intersects the current one
        For s = 1 To num_shapes
            ' Skips the shape itself by name, since a polygon always meets itself.
            If shape_names(s) <> shp Then
                other_shape = MAD_Propz.Chart.Series(shape_names(s))

                If polygons_intersect(shape, other_shape) Then
                    shape_intersects_another = True
                    intersected_shape = other_shape.Name
                    Exit Function
                End If

            End If

        Next s

        shape_intersects_another = False

    End Function


    ''' <summary>
    ''' Every name in shape_names(1..num_shapes) must have a companion series named name &amp;
    ''' "_fill".
    ''' </summary>
    Sub clear_fill()


        ' Clear fill points from chart

        For s = 1 To num_shapes

            MAD_Propz.Chart.Series(shape_names(s) & "_fill").Points.Clear()

        Next

    End Sub

    ''' <summary>
    ''' The toggles are cleared here, so a later hide_max_min call will do nothing. The outlines go
    ''' back to the width-3 per-shape colours.
    ''' </summary>
    Sub clear_stress_strain_plots()

        sigzz_toggle = False
        epszz_toggle = False
        MAD_Propz.Plot_Label.Hide()
        hide_range()
        MAD_Propz.Chart.Series("sigzz").Points.Clear()
        MAD_Propz.Chart.Series("epszz").Points.Clear()

        colored_shape_lines()

    End Sub
    ''' <summary>
    ''' Width 2 and black for all outlines; colored_shape_lines restores width 3 and each shape's
    ''' colour.
    ''' </summary>
    Sub thin_black_shape_lines()

        For s = 1 To num_shapes

            MAD_Propz.Chart.Series(shape_names(s)).BorderWidth = 2
            MAD_Propz.Chart.Series(shape_names(s)).Color = Color.Black

        Next

    End Sub
    ''' <summary>
    ''' Width 3 is always set. A colour name not listed leaves the series colour unchanged.
    ''' </summary>
    Sub colored_shape_lines()

        For s = 1 To num_shapes

            MAD_Propz.Chart.Series(shape_names(s)).BorderWidth = 3

            Select Case shape_colors(s)

                Case "black"

                    MAD_Propz.Chart.Series(shape_names(s)).Color = Color.Black

                Case "red"

                    MAD_Propz.Chart.Series(shape_names(s)).Color = Color.Red

                Case "yellow"

                    MAD_Propz.Chart.Series(shape_names(s)).Color = Color.Yellow

                Case "blue"

                    MAD_Propz.Chart.Series(shape_names(s)).Color = Color.Blue

                Case "orange"

                    MAD_Propz.Chart.Series(shape_names(s)).Color = Color.Orange

                Case "green"

                    MAD_Propz.Chart.Series(shape_names(s)).Color = Color.Green
                Case "magenta"

                    MAD_Propz.Chart.Series(shape_names(s)).Color = Color.Magenta
                Case "cyan"

                    MAD_Propz.Chart.Series(shape_names(s)).Color = Color.Cyan
                Case "purple"

                    MAD_Propz.Chart.Series(shape_names(s)).Color = Color.Purple
                Case "coral"

                    MAD_Propz.Chart.Series(shape_names(s)).Color = Color.Coral
                Case "gray"

                    MAD_Propz.Chart.Series(shape_names(s)).Color = Color.Gray

            End Select

        Next
    End Sub

    ''' <summary>
    ''' Handles only one plot. If both toggles are set, sigzz wins. The max and min indexes must be
    ''' valid point indexes in that series. The printed values are sect_stress(5) and (6) for
    ''' stress, and (7) and (8) for strain.
    ''' </summary>
    Sub show_max_min()

        Dim mau As Integer = Nothing
        '----------------------------------------------
        ' Shows the max and min values of stress/strain 
        ' Inputs:
        '       Current component vs y
        '----------------------------------------------
        If sigzz_toggle = True Then
            'COULD PULL INFO. AND PLACE IN SUBROUTINE TO PAIR WITH VERTICAL GRIDLINES SO LABEL STAYS CLOSE TO VERTICAL GRIDLINES: ex. tag will follow when labels are not left/right of vert axis

            MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).MarkerSize = 12
            MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).MarkerSize = 12

            ' Font is a series property, so it applies to every label in the series.
            MAD_Propz.Chart.Series("sigzz").Font = New Drawing.Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, Nothing)

            'in label of graph selected point, inputs place of maxmum point on the graph
            MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).Label = Format(sect_stress(5), "0.000e+0")
            MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).LabelBackColor = Color.White
            ' Border and text take the point's marker colour so each tag matches its colour-scale
            ' dot.
            MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).LabelBorderColor = MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).MarkerColor
            MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).LabelForeColor = MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).MarkerColor

            'in label of graph selected point, inputs place of minimum point on the graph
            MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).Label = Format(sect_stress(6), "0.000e+0")
            MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).LabelBackColor = Color.White
            MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).LabelBorderColor = MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).MarkerColor
            MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).LabelForeColor = MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).MarkerColor

        ElseIf epszz_toggle = True Then

            MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).MarkerSize = 12
            MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).MarkerSize = 12

            'Label Point
            MAD_Propz.Chart.Series("epszz").Font = New Drawing.Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, Nothing)
            MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).Label = Format(sect_stress(7), "0.000e+0")
            MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).LabelBackColor = Color.White
            MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).LabelBorderColor = MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).MarkerColor
            MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).LabelForeColor = MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).MarkerColor

            MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).Label = Format(sect_stress(8), "0.000e+0")
            MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).LabelBackColor = Color.White
            MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).LabelBorderColor = MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).MarkerColor
            MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).LabelForeColor = MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).MarkerColor

        End If
    End Sub

    ''' <summary>
    ''' Undoes show_max_min for the plot whose toggle is set. It must run while that toggle and the
    ''' max and min indexes are still current.
    ''' </summary>
    Sub hide_max_min()

        Dim mau As Integer = Nothing
        '----------------------------------------------
        ' Hides the max and min values of stress/strain 
        ' Inputs:
        '       Current component vs y
        '----------------------------------------------
        If sigzz_toggle = True Then
            'COULD PULL INFO. AND PLACE IN SUBROUTINE TO PAIR WITH VERTICAL GRIDLINES SO LABEL STAYS CLOSE TO VERTICAL GRIDLINES: ex. tag will follow when labels are not left/right of vert axis

            MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).MarkerSize = 0
            MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).Label = Nothing

            MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).MarkerSize = 0
            MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).Label = Nothing

        ElseIf epszz_toggle = True Then

            MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).MarkerSize = 0
            MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).Label = Nothing

            MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).MarkerSize = 0
            MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).Label = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Fits the axes around all shapes with a margin. Both axes get the same interval, so grid
    ''' cells are square in data units. Example: x 0..100 and y 0..50 give dif_y = 55 and dif_x =
    ''' 110. Both become 110, then dif_x becomes 123.2. That yields X -11.6..111.6, Y -30..80, and
    ''' an interval of 12.32.
    ''' </summary>
    Sub center_chart()

        '-----------------------------------------------
        ' Centers the chart and makes it square
        ' Note: if shape drawn is small, grid-lines may not appear
        ' this section "errors", focus on resolving, adds interval value error to chart method
        ' Inputs:
        '       Chart Series: square, xzero, yzero
        '-----------------------------------------------



        ' Local variables
        Dim xc As Double
        Dim yc As Double


        ' First decide which is larger 
        Dim dif_y = 1.1 * Math.Abs(ymin - ymax)
        Dim dif_x = 1.1 * Math.Abs(xmin - xmax)

        ' Both spans take the larger of the two, so the shape keeps its proportions on a square
        ' chart.
        If dif_y > dif_x Then
            dif_x = dif_y
        Else
            dif_y = dif_x
        End If

        ' Add some more area around the shapes
        dif_x = 1.12 * dif_x

        ' Get coordinates of point to be centered at 
        Dim x_new_center As Double
        Dim y_new_center As Double
        Dim y_interval As Double

        ' Centroid of max/min x-y coordinates
        x_new_center = 0.5 * (xmin + xmax)
        y_new_center = 0.5 * (ymin + ymax)

        ' Set the new minimum and maximum (x,y)
        MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Minimum = x_new_center - 0.5 * dif_x      'new minimum(C) x_new_center(C)-hlimit(C)
        MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Maximum = x_new_center + 0.5 * dif_x      'new maximum(C)  x_new_center(C)+hlimit(C)
        MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Minimum = y_new_center - 0.5 * dif_y       'new minimum(C)  y_new_center(C)-vlimit(C)
        MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Maximum = y_new_center + 0.5 * dif_y       'new maximum(C)  y_new_center(C)+vlimit(C)


        '-------------------------------
        '  Gridline extensions
        '-------------------------------
        y_interval = dif_x / 10
        MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Interval = y_interval ''new Interval(x) = new Interval(y)
        MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Interval = y_interval

        '-------------------------------
        '  No shapes
        '-------------------------------
        If num_shapes = 0 Then
            MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Interval = 20
            MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Maximum = 100
            MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Minimum = -100
            MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Interval = 20
            MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Maximum = 100
            MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Minimum = -100
        End If

    End Sub
    ''' <summary>
    ''' Shape labels are switched off first. make_chart_small does not switch them back on.
    ''' </summary>
    Sub make_chart_big()


        If names_toggle = True Then
            toggle_names()
        End If

        '-----------------------------------
        ' Makes the chart large for zooming
        ' Inputs:
        '       "Large Chart" Button
        '-----------------------------------

        Dim old_width As Double = Nothing
        Dim old_height As Double = Nothing
        Dim new_center_location As Point = Nothing   ' For coordinates

        ' Store the old bounds, for make_chart_small, and size
        If small_chart_bounds.IsEmpty Then small_chart_bounds = MAD_Propz.Chart.Bounds
        old_height = MAD_Propz.Chart.Height
        old_width = MAD_Propz.Chart.Width

        ' Calculate the new chart size
        MAD_Propz.Chart.Height = 0.98 * MAD_Propz.Height
        MAD_Propz.Chart.Width = MAD_Propz.Height * old_width / old_height

        ' Move chart to the new center of the form
        new_center_location.X = (MAD_Propz.Width / 2) - (MAD_Propz.Chart.Width / 2)
        new_center_location.Y = 0

        MAD_Propz.Chart.Location = new_center_location

        ' Make the covering panel big and place in the left corner
        new_center_location.X = 0
        new_center_location.Y = 0

        MAD_Propz.cover_panel.Height = MAD_Propz.Height
        MAD_Propz.cover_panel.Width = MAD_Propz.Width
        MAD_Propz.cover_panel.BackColor = Color.White

        ' Move panel to cover left corner
        MAD_Propz.cover_panel.Location = new_center_location

        ' Each BringToFront puts its control above the earlier ones. The panel hides the rest of
        ' the form, the chart sits over the panel, and the cancel button and control group sit
        ' over the chart.
        MAD_Propz.cover_panel.BringToFront()       ' BringToFront clears the Point Picking Panel
        MAD_Propz.cover_panel.Show()
        MAD_Propz.Chart.BringToFront()
        MAD_Propz.Point_Picking_Cancel.Show()
        MAD_Propz.Point_Picking_Cancel.BringToFront()
        MAD_Propz.Chart_Control_Group.Show()
        MAD_Propz.Chart_Control_Group.BringToFront()

    End Sub

    ''' <summary>
    ''' Fill is cleared so the markers are drawn on bare outlines. make_chart_small refills only
    ''' when fill_toggle is on and the first fill series is empty.
    ''' </summary>
    Sub make_shape_markers_big()

        Dim dp2 As DataVisualization.Charting.DataPoint
        Dim pointIndex As Integer = Nothing

        ' Remove the fill
        clear_fill()
        '----------------------------
        '  Reference Points 
        '----------------------------

        ' Adds reference points where user defined points, picks out shapes defined by 1st point
        For pointIndex = 1 To num_shapes

            ' Add markers
            MAD_Propz.Chart.Series(shape_names(pointIndex)).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            MAD_Propz.Chart.Series(shape_names(pointIndex)).MarkerBorderWidth = 2
            MAD_Propz.Chart.Series(shape_names(pointIndex)).MarkerSize = 10
            ' The ring takes the outline colour and the centre is black.
            MAD_Propz.Chart.Series(shape_names(pointIndex)).MarkerBorderColor = MAD_Propz.Chart.Series(shape_names(pointIndex)).Color

            ' Make markers black
            For Each dp2 In MAD_Propz.Chart.Series(shape_names(pointIndex)).Points()
                dp2.MarkerColor = Color.Black
            Next

        Next pointIndex
    End Sub

    Sub make_shape_markers_none()


        '-----------------------------------
        ' Removes the shape markers
        '-----------------------------------
        Dim pointIndex As Integer = Nothing


        ' Remove markers
        For pointIndex = 1 To num_shapes

            MAD_Propz.Chart.Series(shape_names(pointIndex)).MarkerStyle = DataVisualization.Charting.MarkerStyle.None

        Next pointIndex

    End Sub
    ''' <summary>
    ''' Gives a contour series and each of its points of marker size from_size the size to_size.
    ''' Points hidden by a threshold (size 0) and the max / min markers keep their sizes.
    ''' </summary>
    Sub resize_contour_markers(ByVal series As String, ByVal from_size As Integer, ByVal to_size As Integer)
        MAD_Propz.Chart.Series(series).MarkerSize = to_size
        For Each pt As DataPoint In MAD_Propz.Chart.Series(series).Points
            If pt.MarkerSize = from_size Then pt.MarkerSize = to_size
        Next
    End Sub

    ''' <summary>
    ''' Puts the chart back where it stood before make_chart_big enlarged it.
    ''' </summary>
    Sub make_chart_small()

        '-----------------------------------
        ' Makes the chart small after zoom
        ' Inputs:
        '       "Small Chart" Button
        '-----------------------------------

        Dim old_width As Double = Nothing
        Dim old_height As Double = Nothing

        ' Hide the cover panel
        MAD_Propz.cover_panel.Hide()

        ' Put the chart back to its original location and size
        If Not small_chart_bounds.IsEmpty Then MAD_Propz.Chart.Bounds = small_chart_bounds
        small_chart_bounds = Rectangle.Empty

        ' Hide stuff that was hidden
        MAD_Propz.Point_Picking_Cancel.Hide()
        MAD_Propz.Chart_Control_Group.Hide()


        ' Hides reference points
        make_shape_markers_none()

        ' Fill the shapes if desired
        If num_shapes > 0 Then
            ' Only the first shape's fill series is checked to decide whether any fill exists. No
            ' fill is drawn while a stress or strain plot is showing. VB "And" evaluates every
            ' operand, but num_shapes > 0 keeps shape_names(1) valid.
            If fill_toggle And MAD_Propz.Chart.Series(shape_names(1) & "_fill").Points.Count = 0 And sigzz_toggle = False And epszz_toggle = False Then
                fill_shapes()
            End If
        End If

        ' Recenter the chart
        center_chart()

        ' If the coordinate system is there, update it
        If coord_sys_toggle Then
            update_coord_sys()
        End If
        ' Clearing the flag first makes toggle_principal redraw the lines rather than remove them,
        ' sized to the axes center_chart just set.
        If principal_toggle Then
            principal_toggle = False
            Call toggle_principal()
        End If


    End Sub

    ''' <summary>
    ''' The flag must match whether "coord_sys" holds points. Drawing reads the current axis limits.
    ''' </summary>
    Sub toggle_coord_sys()

        ' Toggles the coordinate system
        ' Inputs:
        '   "Draw Coord Sys" Button
        '       coord_sys_toggle

        If coord_sys_toggle Then
            ' It is, so remove it
            MAD_Propz.Chart.Series("coord_sys").Points.Clear()
            coord_sys_toggle = False
        Else
            ' It not presently there,just update it
            update_coord_sys()
            coord_sys_toggle = True
        End If
    End Sub


    ''' <summary>
    ''' Each label sits on point index 1, the second point of the shape, so every shape needs at
    ''' least two points.
    ''' </summary>
    Sub toggle_names()

        '-----------------------------------------------
        ' Toggles shape labels
        ' Inputs:
        '       names_toggle
        ' Note: a sub can already perform this
        '       operation so some of the code here
        '       can be eliminated
        '-----------------------------------------------
        Dim shp As Integer = Nothing

        If names_toggle = False Then

            For shp = 1 To num_shapes

                MAD_Propz.Chart.Series(shape_names(shp)).Points(1).Label = shape_names(shp)
                MAD_Propz.Chart.Series(shape_names(shp)).Points(1).LabelBackColor = Color.White
                MAD_Propz.Chart.Series(shape_names(shp)).Points(1).LabelBorderColor = MAD_Propz.Chart.Series(shape_names(shp)).Color
                ' Font is set on the whole series, not on the labelled point.
                MAD_Propz.Chart.Series(shape_names(shp)).Font = New Drawing.Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point, Nothing)
                MAD_Propz.Chart.Series(shape_names(shp)).Points(1).LabelForeColor = MAD_Propz.Chart.Series(shape_names(shp)).Color
            Next

            names_toggle = True

        Else

            For shp = 1 To num_shapes
                MAD_Propz.Chart.Series(shape_names(shp)).Points(1).Label = Nothing
            Next
            names_toggle = False

        End If

    End Sub
    ''' <summary>
    ''' Draws or removes two lines through the section centroid, sect_props(0, 2), sect_props(0, 3),
    ''' at the angle sect_props(0, 13) in degrees. Each line runs end, centroid, other end.
    ''' </summary>
    Sub toggle_principal()

        Dim theta As Double = Nothing
        Dim x_span As Double = Nothing
        Dim y_span As Double = Nothing
        Dim Length_Principal As Double = Nothing
        Dim char_length As Double = Nothing
        ' Toggles the coordinate system axes lines to show the principal axes
        ' Inputs:
        '   "Show Principal" Button
        '       principal

        If principal_toggle = True Then
            ' It is, so remove it
            MAD_Propz.Chart.Series("prin1").Points.Clear()
            MAD_Propz.Chart.Series("prin2").Points.Clear()
            principal_toggle = False
        Else


            ' It not already there, add and name series
            x_span = Math.Abs(MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Minimum - MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Maximum)
            y_span = Math.Abs(MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Minimum - MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Maximum)
            ' The half-length is five times the larger visible axis span, so the ends lie
            ' off-screen. Example: spans 120 and 110 give char_length = 600. The lines are tied to
            ' the axis limits at draw time and need redrawing after a zoom.
            char_length = 5 * Math.Max(y_span, x_span)
            theta = (Math.PI / 180.0) * sect_props(0, 13)

            '==================================
            'prin1
            '==================================
            'remove current points
            MAD_Propz.Chart.Series("prin1").Points.Clear()

            'add new y vals + draw line
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) + char_length * Math.Cos(theta), sect_props(0, 3) + char_length * Math.Sin(theta))
            'add new y vals
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2), sect_props(0, 3))

            'add new y vals + draw line
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) - char_length * Math.Cos(theta), sect_props(0, 3) - char_length * Math.Sin(theta))

            '==================================
            'prin2
            '==================================
            MAD_Propz.Chart.Series("prin2").Points.Clear()

            'add new y vals + draw line
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) + char_length * Math.Sin(theta), sect_props(0, 3) - char_length * Math.Cos(theta))
            'add new y vals
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2), sect_props(0, 3))

            'add new y vals + draw line
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) - char_length * Math.Sin(theta), sect_props(0, 3) + char_length * Math.Cos(theta))

            principal_toggle = True

        End If
    End Sub


    ''' <summary>
    ''' Shows or removes one marker at the whole-section centroid. The flag must match whether the
    ''' "centroid" series exists for the RemoveAt and Add calls to work.
    ''' </summary>
    Sub toggle_centroid()

        ' Makes series for centroid and sets the proper 
        ' Inputs:
        '   "Show Centroids"Button
        '       centroid_toggle

        Dim xi As Double = Nothing
        Dim yi As Double = Nothing
        ' We can no longer take 0 values for centroid location
        If sect_props(0, 2) = 0 Then
            xi = 0.000000000000001
        Else
            xi = sect_props(0, 2)
        End If
        If sect_props(0, 3) = 0 Then
            yi = 0.000000000000001
        Else
            yi = sect_props(0, 3)
        End If

        ' Toggle code will allow us to show and remove it
        If centroid_toggle = True Then
            ' It is, so remove it
            MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroid"))
            centroid_toggle = False
        Else
            ' It not already there, add and name series
            MAD_Propz.Chart.Series.Add("centroid")
            MAD_Propz.Chart.Series("centroid").ChartType = DataVisualization.Charting.SeriesChartType.Point
            MAD_Propz.Chart.Series("centroid").Color = Color.Black
            MAD_Propz.Chart.Series("centroid").MarkerBorderColor = Color.DarkGray
            MAD_Propz.Chart.Series("centroid").MarkerBorderWidth = 2
            MAD_Propz.Chart.Series("centroid").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            MAD_Propz.Chart.Series("centroid").MarkerSize = 14
            MAD_Propz.Chart.Series("centroid").Points.AddXY(xi, yi)

            centroid_toggle = True
        End If
    End Sub
    ''' <summary>
    ''' Adds two points per shape at its centroid: a circle at index 2*(shp-1) in the shape's colour
    ''' and a gray star at the next index. Example: shape 3 uses points 4 and 5. Rows 1..num_shapes
    ''' of sect_props are per shape; row 0 is used elsewhere for the whole section.
    ''' </summary>
    Sub toggle_shape_centroids()
        '--------------------------------------------------------------------
        ' Makes series for shape_centroids and sets the proper 
        ' Inputs:
        '   "Show Shape_Centroids"Button
        '       shape_centroids_toggle
        '--------------------------------------------------------------------
        Dim shp As Integer = Nothing
        Dim i As Integer = Nothing
        Dim xi As Double = Nothing
        Dim yi As Double = Nothing

        ' Toggle code will allow us to show and remove it
        If shape_centroids_toggle = True Then
            ' It is, so remove it
            MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroids"))
            shape_centroids_toggle = False
        Else
            ' It not already there, add and name series
            MAD_Propz.Chart.Series.Add("centroids")
            MAD_Propz.Chart.Series("centroids").ChartType = DataVisualization.Charting.SeriesChartType.Point
            MAD_Propz.Chart.Series("centroids").Color = Color.Black
            MAD_Propz.Chart.Series("centroids").MarkerBorderColor = Color.Red
            MAD_Propz.Chart.Series("centroids").MarkerBorderWidth = 2
            MAD_Propz.Chart.Series("centroids").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            ' The series marker colour is transparent, so a circle whose shape_colors name is not
            ' listed below stays hollow.
            MAD_Propz.Chart.Series("centroids").MarkerColor = Color.Transparent

            MAD_Propz.Chart.Series("centroids").MarkerSize = 13

            For shp = 1 To num_shapes
                ' Used to assign the marker color based on the particular shape color
                i = 2 * (shp - 1)
                ' We can no longer take 0 values for centroid location
                If sect_props(shp, 2) = 0 Then
                    xi = 0.000000000000001
                Else
                    xi = sect_props(shp, 2)
                End If
                If sect_props(shp, 3) = 0 Then
                    yi = 0.000000000000001
                Else
                    yi = sect_props(shp, 3)
                End If

                ' Add the centroid
                MAD_Propz.Chart.Series("centroids").Points.AddXY(xi, yi)
                ' This per-point border replaces the series-level red border for every circle.
                MAD_Propz.Chart.Series("centroids").Points(i).MarkerBorderColor = Color.DarkGray
                ' Change marker color as needed
                Select Case shape_colors(shp)
                    Case "black"
                        MAD_Propz.Chart.Series("centroids").Points(i).MarkerColor = Color.Black
                    Case "red"
                        MAD_Propz.Chart.Series("centroids").Points(i).MarkerColor = Color.Red
                    Case "yellow"
                        MAD_Propz.Chart.Series("centroids").Points(i).MarkerColor = Color.Yellow
                    Case "blue"
                        MAD_Propz.Chart.Series("centroids").Points(i).MarkerColor = Color.Blue
                    Case "orange"
                        MAD_Propz.Chart.Series("centroids").Points(i).MarkerColor = Color.Orange
                    Case "green"
                        MAD_Propz.Chart.Series("centroids").Points(i).MarkerColor = Color.Green
                    Case "magenta"
                        MAD_Propz.Chart.Series("centroids").Points(i).MarkerColor = Color.Magenta
                    Case "cyan"
                        MAD_Propz.Chart.Series("centroids").Points(i).MarkerColor = Color.Cyan
                    Case "purple"
                        MAD_Propz.Chart.Series("centroids").Points(i).MarkerColor = Color.Purple
                    Case "coral"
                        MAD_Propz.Chart.Series("centroids").Points(i).MarkerColor = Color.Coral
                    Case "gray"
                        MAD_Propz.Chart.Series("centroids").Points(i).MarkerColor = Color.Gray
                End Select

                ' Add a star below centroid to show that this is the centroid that is ro-
                ' tating about 
                MAD_Propz.Chart.Series("centroids").Points.AddXY(xi, yi)
                MAD_Propz.Chart.Series("centroids").Points(i + 1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Star4
                MAD_Propz.Chart.Series("centroids").Points(i + 1).MarkerSize = 10
                MAD_Propz.Chart.Series("centroids").Points(i + 1).MarkerColor = Color.DarkGray
                MAD_Propz.Chart.Series("centroids").Points(i + 1).MarkerBorderColor = Color.DarkGray
                MAD_Propz.Chart.Series("centroids").Points(i + 1).MarkerBorderWidth = 0


                ' Note: there is a limit to how big marker size can be, if an center is set
                ' to a larger marker size then other centroids, it will not show up
            Next shp

            shape_centroids_toggle = True
        End If
    End Sub
    ''' <summary>
    ''' Builds the axis glyph in the lower-left corner from fractions of the current axis spans. It
    ''' keeps the same size on screen at any zoom, but it must be rebuilt after every axis change.
    ''' Example with both axes 0..100: the Y tip is (2, 15) with barbs (1, 12.5) and (3, 12.5), the
    ''' corner is (2, 2), and the X tip is (15, 2) with barbs (12.5, 1) and (12.5, 3).
    ''' </summary>
    Sub update_coord_sys()
        '-----------------------------------------------------
        '  Updates the coordinate system
        ' Inputs:
        '       Chart axis limits
        '       coord_points
        '-----------------------------------------------------
        Dim x As Double = Nothing
        Dim y As Double = Nothing
        Dim beta As Double = Nothing
        Dim alpha As Double = Nothing
        Dim y1 As Double = Nothing
        Dim y2 As Double = Nothing
        Dim y3 As Double = Nothing
        Dim x1 As Double = Nothing
        Dim x2 As Double = Nothing
        Dim x3 As Double = Nothing

        ' add or modify series
        x = MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Minimum + 0.125 * (MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Maximum - MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Minimum)
        y = MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Minimum + 0.01 * (MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Maximum - MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Minimum)
        beta = MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Minimum + 0.02 * (MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Maximum - MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Minimum)
        alpha = MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Minimum + 0.01 * (MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Maximum - MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Minimum)
        y1 = MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Minimum + 0.125 * (MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Maximum - MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Minimum)
        y2 = MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Minimum + 0.15 * (MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Maximum - MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Minimum)
        y3 = MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Minimum + 0.03 * (MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Maximum - MAD_Propz.Chart.ChartAreas("ChartArea1").AxisY.Minimum)
        x1 = MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Minimum + 0.02 * (MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Maximum - MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Minimum)
        x2 = MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Minimum + 0.15 * (MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Maximum - MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Minimum)
        x3 = MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Minimum + 0.03 * (MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Maximum - MAD_Propz.Chart.ChartAreas("ChartArea1").AxisX.Minimum)

        ' now define the coord sys in the series by first removing the old coordinate sytem
        MAD_Propz.Chart.Series("coord_sys").Points.Clear()

        ' The point order traces barb, Y tip, barb, back to the Y tip, down to the corner, out to
        ' the X tip, then a barb, back to the X tip, and the other barb. Index 1 is the Y tip and
        ' index 5 is the X tip, which the labels below rely on.
        MAD_Propz.Chart.Series("coord_sys").Points.AddXY(alpha, y1)
        MAD_Propz.Chart.Series("coord_sys").Points.AddXY(x1, y2)
        MAD_Propz.Chart.Series("coord_sys").Points.AddXY(x3, y1)
        MAD_Propz.Chart.Series("coord_sys").Points.AddXY(x1, y2)
        MAD_Propz.Chart.Series("coord_sys").Points.AddXY(x1, beta)
        MAD_Propz.Chart.Series("coord_sys").Points.AddXY(x2, beta)

        MAD_Propz.Chart.Series("coord_sys").Points.AddXY(x, y)

        MAD_Propz.Chart.Series("coord_sys").Points.AddXY(x2, beta)
        MAD_Propz.Chart.Series("coord_sys").Points.AddXY(x, y3)


        ' Any units_toggle value other than "metric" gets inch labels.
        if units_toggle = "metric" then
            MAD_Propz.Chart.Series("coord_sys").Points(1).Label = "Y (mm)"
            MAD_Propz.Chart.Series("coord_sys").Points(5).Label = "X (mm)"
        else
            MAD_Propz.Chart.Series("coord_sys").Points(1).Label = "Y (in)"
            MAD_Propz.Chart.Series("coord_sys").Points(5).Label = "X (in)"
        end if

        MAD_Propz.Chart.Series("coord_sys").Font = New Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, Nothing)

        ' Label positions are set per point, so they must stay on indexes 1 and 5 if the point
        ' order changes.
        MAD_Propz.Chart.Series("coord_sys").Points(1).CustomProperties = "LabelStyle=Right"
        MAD_Propz.Chart.Series("coord_sys").Points(5).CustomProperties = "LabelStyle=Top"

    End Sub


    ''' <summary>
    ''' range_hidden is kept in step with the panels' visibility.
    ''' </summary>
    Sub hide_range()
        '------------------------------------------------------
        ' Turns off the Range Table
        ' Inputs: Range Table
        ' Note: think about eliminating this so that there
        ' is unified hide command for all plots. Consider only
        ' leaving main subs visible to user and putting all 
        ' others in the Global_Functions moodule. This
        ' simplifies code
        '-------------------------------------------------------

        MAD_Propz.range_panel_1.Hide()
        MAD_Propz.range_panel_2.Hide()
        MAD_Propz.range_panel_3.Hide()
        MAD_Propz.range_panel_4.Hide()
        MAD_Propz.range_panel_5.Hide()
        MAD_Propz.range_panel_6.Hide()
        MAD_Propz.range_panel_7.Hide()
        MAD_Propz.range_panel_8.Hide()
        MAD_Propz.range_panel_9.Hide()
        MAD_Propz.Range.Hide()
        range_hidden = True

    End Sub
    ''' <summary>
    ''' The ten labels bound nine colour panels. Values are reversed: scale(1) goes to range10 and
    ''' scale(10) to range1. Each *_red_to_blue flag chooses whether panel 9 or panel 1 is red.
    ''' </summary>
    Sub show_range()
        '--------------------------------------------
        ' Shows the range table and values when
        ' Sigma_xx or Epsilon_xx is selected
        ' Inputs: 
        '       Sigma_xx File
        '       sigzz+toggle
        '       epszz_toggle
        '       scale_sig
        '       scale_eps
        '       sigzz_red_to_blue
        '       epszz_red_to_blue
        ' Comments: 
        '           probably want to specify str_format as input
        '           variable variable and pass through subroutine
        '           for show scale, updating the value this is a
        '           format type command
        '           Make this "update scale and rerun automatically"
        '           adjust accordingly or just tell user to rerun
        '           commensurate scale
        ' Add Sigyy
        '---------------------------------------------

        MAD_Propz.range_panel_1.Show()
        MAD_Propz.range_panel_2.Show()
        MAD_Propz.range_panel_3.Show()
        MAD_Propz.range_panel_4.Show()
        MAD_Propz.range_panel_5.Show()
        MAD_Propz.range_panel_6.Show()
        MAD_Propz.range_panel_7.Show()
        MAD_Propz.range_panel_8.Show()
        MAD_Propz.range_panel_9.Show()

        MAD_Propz.range_panel_1.BringToFront()
        MAD_Propz.range_panel_2.BringToFront()
        MAD_Propz.range_panel_3.BringToFront()
        MAD_Propz.range_panel_4.BringToFront()
        MAD_Propz.range_panel_5.BringToFront()
        MAD_Propz.range_panel_6.BringToFront()
        MAD_Propz.range_panel_7.BringToFront()
        MAD_Propz.range_panel_8.BringToFront()
        MAD_Propz.range_panel_9.BringToFront()
        MAD_Propz.Range.BringToFront()


        ' If range is displayed, the text and color dependent upon red_to- blue toggle
        If sigzz_toggle = True Then

            MAD_Propz.Range.Controls("range10").Text = Format(scale_sig(1), "0.000e+0")
            MAD_Propz.Range.Controls("range9").Text = Format(scale_sig(2), "0.000e+0")
            MAD_Propz.Range.Controls("range8").Text = Format(scale_sig(3), "0.000e+0")
            MAD_Propz.Range.Controls("range7").Text = Format(scale_sig(4), "0.000e+0")
            MAD_Propz.Range.Controls("range6").Text = Format(scale_sig(5), "0.000e+0")
            MAD_Propz.Range.Controls("range5").Text = Format(scale_sig(6), "0.000e+0")
            MAD_Propz.Range.Controls("range4").Text = Format(scale_sig(7), "0.000e+0")
            MAD_Propz.Range.Controls("range3").Text = Format(scale_sig(8), "0.000e+0")
            MAD_Propz.Range.Controls("range2").Text = Format(scale_sig(9), "0.000e+0")
            MAD_Propz.Range.Controls("range1").Text = Format(scale_sig(10), "0.000e+0")


            If sigzz_red_to_blue = True Then
                MAD_Propz.range_panel_9.BackColor = ColorTranslator.FromHtml("#FF0000")
                MAD_Propz.range_panel_8.BackColor = ColorTranslator.FromHtml("#FF6600")
                MAD_Propz.range_panel_7.BackColor = ColorTranslator.FromHtml("#FF9900")
                MAD_Propz.range_panel_6.BackColor = ColorTranslator.FromHtml("#FFCC00")
                MAD_Propz.range_panel_5.BackColor = ColorTranslator.FromHtml("#FFCC99")
                MAD_Propz.range_panel_4.BackColor = ColorTranslator.FromHtml("#FFFFCC")
                MAD_Propz.range_panel_3.BackColor = ColorTranslator.FromHtml("#CCFFCC")
                MAD_Propz.range_panel_2.BackColor = ColorTranslator.FromHtml("#99CCFF")
                MAD_Propz.range_panel_1.BackColor = ColorTranslator.FromHtml("#3366FF")

            Else

                MAD_Propz.range_panel_1.BackColor = ColorTranslator.FromHtml("#FF0000")
                MAD_Propz.range_panel_2.BackColor = ColorTranslator.FromHtml("#FF6600")
                MAD_Propz.range_panel_3.BackColor = ColorTranslator.FromHtml("#FF9900")
                MAD_Propz.range_panel_4.BackColor = ColorTranslator.FromHtml("#FFCC00")
                MAD_Propz.range_panel_5.BackColor = ColorTranslator.FromHtml("#FFCC99")
                MAD_Propz.range_panel_6.BackColor = ColorTranslator.FromHtml("#FFFFCC")
                MAD_Propz.range_panel_7.BackColor = ColorTranslator.FromHtml("#CCFFCC")
                MAD_Propz.range_panel_8.BackColor = ColorTranslator.FromHtml("#99CCFF")
                MAD_Propz.range_panel_9.BackColor = ColorTranslator.FromHtml("#3366FF")

            End If
            ' The update is similar for the other cases

        End If

        ' Runs after the stress block, so with both toggles set the strain values and colours are
        ' the ones shown.
        If epszz_toggle = True Then
            MAD_Propz.Range.Controls("range10").Text = Format(scale_eps(1), "0.000e+0")
            MAD_Propz.Range.Controls("range9").Text = Format(scale_eps(2), "0.000e+0")
            MAD_Propz.Range.Controls("range8").Text = Format(scale_eps(3), "0.000e+0")
            MAD_Propz.Range.Controls("range7").Text = Format(scale_eps(4), "0.000e+0")
            MAD_Propz.Range.Controls("range6").Text = Format(scale_eps(5), "0.000e+0")
            MAD_Propz.Range.Controls("range5").Text = Format(scale_eps(6), "0.000e+0")
            MAD_Propz.Range.Controls("range4").Text = Format(scale_eps(7), "0.000e+0")
            MAD_Propz.Range.Controls("range3").Text = Format(scale_eps(8), "0.000e+0")
            MAD_Propz.Range.Controls("range2").Text = Format(scale_eps(9), "0.000e+0")
            MAD_Propz.Range.Controls("range1").Text = Format(scale_eps(10), "0.000e+0")

            If epszz_red_to_blue = True Then

                MAD_Propz.range_panel_9.BackColor = ColorTranslator.FromHtml("#FF0000")
                MAD_Propz.range_panel_8.BackColor = ColorTranslator.FromHtml("#FF6600")
                MAD_Propz.range_panel_7.BackColor = ColorTranslator.FromHtml("#FF9900")
                MAD_Propz.range_panel_6.BackColor = ColorTranslator.FromHtml("#FFCC00")
                MAD_Propz.range_panel_5.BackColor = ColorTranslator.FromHtml("#FFCC99")
                MAD_Propz.range_panel_4.BackColor = ColorTranslator.FromHtml("#FFFFCC")
                MAD_Propz.range_panel_3.BackColor = ColorTranslator.FromHtml("#CCFFCC")
                MAD_Propz.range_panel_2.BackColor = ColorTranslator.FromHtml("#99CCFF")
                MAD_Propz.range_panel_1.BackColor = ColorTranslator.FromHtml("#3366FF")

            Else

                MAD_Propz.range_panel_1.BackColor = ColorTranslator.FromHtml("#FF0000")
                MAD_Propz.range_panel_2.BackColor = ColorTranslator.FromHtml("#FF6600")
                MAD_Propz.range_panel_3.BackColor = ColorTranslator.FromHtml("#FF9900")
                MAD_Propz.range_panel_4.BackColor = ColorTranslator.FromHtml("#FFCC00")
                MAD_Propz.range_panel_5.BackColor = ColorTranslator.FromHtml("#FFCC99")
                MAD_Propz.range_panel_6.BackColor = ColorTranslator.FromHtml("#FFFFCC")
                MAD_Propz.range_panel_7.BackColor = ColorTranslator.FromHtml("#CCFFCC")
                MAD_Propz.range_panel_8.BackColor = ColorTranslator.FromHtml("#99CCFF")
                MAD_Propz.range_panel_9.BackColor = ColorTranslator.FromHtml("#3366FF")

            End If
        End If
        MAD_Propz.Range.Show()
        range_hidden = False
    End Sub

    ''' <summary>
    ''' Each call appends; clear_fill must run first to avoid duplicates.
    ''' </summary>
    Sub fill_shapes()
        '-----------------------------------------------
        ' Fills all shapes
        ' Inputs:
        '       num_shapes
        '-----------------------------------------------
        Dim i As Integer = Nothing

        For i = 1 To num_shapes
            fill_shape(shape_names(i))
        Next i
    End Sub
    ''' <summary>
    ''' Fills one shape by testing a grid of sample points and adding each inside point to the
    ''' series shp &amp; "_fill". Points are appended, never cleared here, so calling it twice
    ''' without clear_fill doubles the fill. make_chart_small guards against this by first checking
    ''' that the fill series is empty.
    ''' </summary>
    Sub fill_shape(ByVal shp As String)
        '----------------------------------------------------------
        ' Fills in a single shape passed to the subroutine
        ' Note: we could simply call this fill_shape(i) and pass
        ' directly from above sub to this one without having to do
        ' a loop to get the value for 'shp'. Then we could simply
        ' put this loop at the beginning of this subroutine
        ' Inputs:
        '   shp
        '       chart series for shape
        '           min_y
        '           min_x
        '           shape_min_x
        '           shape_min__y
        '       chart series for shape fill
        ' Wrt to reading data structure: fills area between min_x
        ' and maximum of x-coordinates for the shape. For that range,
        ' it calculates min and max y -coordinates. Note: does not
        ' worry about whether or not min values are equal and sets.
        ' This is done in accordance with MAD presentation accompanying code
        ' Same for max values.
        '---------------------------------------------------------
        Dim n As Integer = Nothing
        Dim N_end As Integer = Nothing
        Dim ymin_inter As Double = Nothing
        Dim ymax_inter As Double = Nothing
        Dim xmin_inter As Double = Nothing
        Dim xmax_inter As Double = Nothing
        Dim index As Integer = Nothing
        Dim shape_fill As String = Nothing

        Dim num_alpha As Integer = Nothing
        Dim num_beta As Integer = Nothing
        Dim dalpha As Double = Nothing
        Dim dbeta As Double = Nothing
        Dim xi As Double = Nothing
        Dim yi As Double = Nothing
        Dim shp_index As Integer = Nothing


        ' The variables shp_index and index could be merged but are kept separate for clarity.
        ' They could immediately be set to 'num_shapes' which is an input, and therefore both
        ' could be eliminated by renaming num_shapes. Other option is to eliminate their code 
        ' portions in lieu of num_shapes. Others (index) might think index[num_shapes] is just
        ' referring to the index in the list of array fill_xcoord and fill_xcoord. For clarity
        ' the fix would be to do the merge with index.

        For shp_index = 1 To num_shapes
            If shape_names(shp_index) = shp Then
                Exit For
            End If
        Next
        shape_fill = shp & "_fill"

        ' Begin the point index at 0
        fill_point_index = 0

        ' Determine the spacing in x and y from res_x and res_y
        dalpha = (xmax - xmin) / res_x
        dbeta = (ymax - ymin) / res_y

        ' Caps the aspect of one grid cell at 25:1. Example: spans 100 by 2 with res_x = res_y =
        ' 50 give dalpha = 2 and dbeta = 0.04. Since 0.04 < 2 / 25, dbeta becomes 0.08.
        If dalpha < dbeta / 25 Then
            dalpha = dbeta / 25
        ElseIf dbeta < dalpha / 25 Then
            dbeta = dalpha / 25
        End If

        '-------------------------------
        ' Loop to fill
        '-------------------------------

        '  Stores in array fill_xcoord(index) and fill_ycoord(index)

        ' Limits of the shape
        xmin_inter = shape_min_x(shp_index)
        xmax_inter = shape_max_x(shp_index)
        ymin_inter = MAD_Propz.Chart.Series(shp).Points.FindMinByValue.YValues(0)
        ymax_inter = MAD_Propz.Chart.Series(shp).Points.FindMaxByValue.YValues(0)

        ' Search along x-coordinates between max and min
        ' Note: at each x-level, look for points from the min y-coordinate up to the max
        ' y-coordinate in steps of dbeta, then move on by dalpha in x.
        ' The procedure is continued until the current x-coordinate reaches maximum x-coord.
        For xi = xmin_inter To xmax_inter Step dalpha
            ' Fix the yi between the limits
            For yi = ymin_inter To ymax_inter Step dbeta
                ' The point_in_chart series checks if the point in question is inside the shape
                If Point_in_Chart_Polygon(xi, yi, MAD_Propz.Chart.Series(shp)) Then
                    ' Rewrite index of corresponding point into fill_xcood and fill_ycoord & increment point index
                    fill_xcoord(fill_point_index) = xi
                    fill_ycoord(fill_point_index) = yi
                    ' Fill the shape by including the point
                    MAD_Propz.Chart.Series(shape_fill).Points.AddXY(xi, yi)
                    ' Reset to 0 on each call, so afterwards it holds the count of fill points
                    ' added for this shape only.
                    fill_point_index = fill_point_index + 1
                End If
            Next yi
        Next xi

    End Sub

End Module
