''' <summary>
''' Dialog that collects one triangle's geometry and material, validates it, and adds it to the
''' section drawn on MAD_Propz's chart. On OK it builds a closed seven-point outline from a base
''' corner, base length d1, height d2 and a rotation theta, and binds that outline to a new chart
''' series. Polygon_Operations then reads the series back to get area, centroid and inertias. These
''' results, scaled by the axial modulus, go into row num_shapes of sect_props and the related
''' shared arrays. Totals, plot bounds, fill, principal axes, centroid markers and load results are
''' then refreshed. The material combos and the x1/y1 point picker work through shared state
''' (mat_switch, waiting_for_shape_x_y_point) and deferred calls.
''' </summary>
Public Class Triangular_Shape

    ''' <summary>
    ''' Runs when the dialog opens. It either refuses a new shape, or locks the main form, sets the
    ''' unit labels and fills the three material combos. Editing an existing shape is exempt from
    ''' the shape limit.
    ''' </summary>
    Private Sub Triangular_Shape_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A new shape past 30 is refused here, and the dialog is closed without doing anything else.
        If num_shapes > 30 And Not editing_shape Then

            MsgBox("You have reached the maximum number of shapes allowed for a section.", MsgBoxStyle.Exclamation)
            ' Close is queued with BeginInvoke rather than called directly, so the form finishes
            ' loading before it is torn down.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub

        Else

            ' The main form is disabled and both forms are kept on top, so the user must finish or
            ' cancel here. FormClosed enables the main form again.
            MAD_Propz.Enabled = False
            MAD_Propz.TopMost = True
            Me.TopMost = True
            Me.Location = MAD_Propz.centerForm(Me)

            ' Any units value other than "metric" switches the length labels to inches and the
            ' modulus labels to Msi. For metric, the labels keep their designer text.
            If units_toggle <> "metric" Then

                x1_label.Text = "in"
                y1_label.Text = "in"
                d1_label.Text = "in"
                d2_label.Text = "in"
                E_label.Text = "Msi"
                G_label.Text = "Msi"

            End If


            'vertexes dropdown menu
            If num_shapes = 0 Then
                ' While no shapes exist, the x1 and y1 combos are switched from drop-down to
                ' Simple style.
                shape_x1.DropDownStyle = ComboBoxStyle.Simple
                shape_y1.DropDownStyle = ComboBoxStyle.Simple
            End If

            Dim i As Integer
            Dim j As Integer
            ' Both material lists start at index 1 and show column 1 as the name.
            ' Update_Material_Properties later matches the chosen name against that same column.
            For i = 1 To num_materials

                modulus.Items.Add(homo_mat_array(i, 1)) 'add homogeneous materials
                shear_modulus.Items.Add(homo_mat_array(i, 1)) 'add homogeneous materials
                nu.Items.Add(homo_mat_array(i, 1)) 'add homogeneous materials

            Next

            For j = 1 To num_composites

                modulus.Items.Add(compo_mat_array(j, 1)) 'add composites 
                shear_modulus.Items.Add(compo_mat_array(j, 1)) 'add composites 
                nu.Items.Add(compo_mat_array(j, 1)) 'add composites 

            Next

        End If

    End Sub

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Validates every input, then registers the triangle: name bookkeeping, geometry, section
    ''' properties, chart series, and a refresh of everything derived from the section. Each failed
    ''' check shows a message, focuses the offending control and returns before anything is stored.
    ''' </summary>
    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click

        'error checking for bad input
        Dim cont As Object
        ' Controls are walked late-bound as Object, so .text and .Name resolve at run time. Only
        ' text that is already numeric is range-checked here; the required and positive checks for
        ' each field follow below.
        For Each cont In Me.Controls
            If (TypeName(cont) = "TextBox" Or TypeName(cont) = "ComboBox") And cont.Name <> "color_list" _
                And cont.Name <> "shape_name" Then

                If IsNumeric(cont.text) = True Then
                    If cont.text > 10000000000.0 Or cont.text < -10000000000.0 Then

                        MsgBox("Please do not enter numbers greater than 1e10 or less than -1e10", MsgBoxStyle.Exclamation)
                        cont.focus()
                        Exit Sub

                    End If
                End If

            End If
        Next

        If shape_name.Text = "" Then

            MsgBox("Please give shape a name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub

        End If

        'limit shape name to 30 characters so its not fucking up the entire table of section properties when its printed
        If Len(shape_name.Text) > 30 Then

            MsgBox("Shape names may not contain more than 30 characters", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub

        End If

        If color_list.Text = "" Then

            MsgBox("Please choose a color for the section.", MsgBoxStyle.Exclamation)
            color_list.Focus()
            Exit Sub

        End If

        ' "_fill" is the suffix of every shape's fill series, and centroid, centroids, prin1 and
        ' prin2 are series names this code looks up. A shape series with one of these names would
        ' collide in Chart.Series.
        If Strings.Right(shape_name.Text, 5) = "_fill" Or shape_name.Text = "epszz" Or shape_name.Text = "sigzz" _
        Or shape_name.Text = "centroid" Or shape_name.Text = "centroids" Or shape_name.Text = "prin1" Or shape_name.Text = "prin2" Then

            MsgBox("The name you have chose for the shape is reserved, please choose another name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub

        End If

        If IsNumeric(shape_x1.Text) = False Then

            MsgBox("x1 must be a number.", MsgBoxStyle.Exclamation)
            shape_x1.Focus()
            Exit Sub

        End If

        If IsNumeric(shape_y1.Text) = False Then

            MsgBox("y1 must be a number.", MsgBoxStyle.Exclamation)
            shape_y1.Focus()
            Exit Sub

        End If

        ' d1 and d2 must be strictly positive, because a zero base or height gives a triangle with
        ' no area.
        If IsNumeric(d1.Text) = False Or Val(d1.Text) <= 0 Then

            MsgBox("d1 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            d1.Focus()
            Exit Sub

        End If

        If IsNumeric(d2.Text) = False Or Val(d2.Text) <= 0 Then

            MsgBox("d2 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            d2.Focus()
            Exit Sub

        End If

        If IsNumeric(theta.Text) = False Then

            MsgBox("Theta must be a angle (in degrees).", MsgBoxStyle.Exclamation)
            theta.Focus()
            Exit Sub

        End If

        ' Only the two moduli must be positive; theta and Poisson's ratio may be any number.
        If IsNumeric(modulus.Text) = False Or Val(modulus.Text) <= 0 Then

            MsgBox("Axial modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            modulus.Focus()
            Exit Sub

        End If

        If IsNumeric(shear_modulus.Text) = False Or Val(shear_modulus.Text) <= 0 Then

            MsgBox("Shear modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            shear_modulus.Focus()
            Exit Sub

        End If

        If IsNumeric(nu.Text) = False Then

            MsgBox("Poisson's ratio must be a number.", MsgBoxStyle.Exclamation)
            nu.Focus()
            Exit Sub

        End If


        ' When editing, the shape may keep its own name, so name_taken_by_another_shape checks
        ' only the other shapes. The old shape is then deleted before the new one passes through
        ' the uniqueness loop below.
        If editing_shape Then

            If name_taken_by_another_shape(shape_name) Then Exit Sub

            Modify_Shapes.Close()
            delete_shape(shape_for_editing)
            editing_shape = False

        End If

        Dim shape_num As Integer

        ' The first shape needs no uniqueness scan. Otherwise each stored name is compared with
        ' the entry, and a clash clears the name box and returns before num_shapes is raised.
        If num_shapes = 0 Then
            num_shapes = 1
            shape_names(num_shapes) = shape_name.Text
        Else

            For shape_num = 1 To num_shapes
                If shape_names(shape_num) = shape_name.Text Then
                    MsgBox("Please choose a unique name for this shape.", MsgBoxStyle.Exclamation)
                    shape_name.Text = ""
                    shape_name.Focus()
                    Exit Sub
                End If
            Next

            ' num_shapes is raised before any property is stored, so from here on it is this
            ' shape's row in every per-shape array.
            num_shapes = num_shapes + 1
            shape_names(num_shapes) = shape_name.Text

        End If

        shape_colors(num_shapes) = color_list.Text

        Dim E_value As Double = Val(modulus.Text)
        shape_types(num_shapes) = "Triangle"

        'operations section
        'input triangle info
        Dim mytheta As Double
        ' Theta is entered in degrees and multiplied by pi/180 to give radians for Cos and Sin.
        mytheta = 0.017453292500000002 * Val(theta.Text)
        Dim d2val As Double
        d2val = Val(d2.Text)
        Dim d1val As Double
        d1val = Val(d1.Text)
        Dim x1val As Double
        Dim y1val As Double
        x1val = Val(shape_x1.Text)
        y1val = Val(shape_y1.Text)

        'define the vertexes of the triangle
        Dim triangle_vertex(7, 2) As Double
        ' Rows 1 to 7 hold the closed outline. Odd rows are corners, with row 7 repeating row 1,
        ' and even rows are edge midpoints; row 0 and column 0 are unused. Corner 1 is (x1,y1),
        ' corner 5 lies d1 along the rotated base, and corner 3 sits above the base midpoint at
        ' perpendicular distance d2, making an isosceles triangle.
        triangle_vertex(1, 1) = x1val
        triangle_vertex(1, 2) = y1val
        ' Averages the two far corners of a rotated d1 by d2 rectangle. Example with x1=0, y1=0,
        ' d1=4, d2=3, theta=0: corner 3 = ((4+0)/2, (3+3)/2) = (2,3), and corner 5 = (4,0).
        triangle_vertex(3, 1) = (x1val + d1val * Math.Cos(mytheta) - d2val * Math.Sin(mytheta) + x1val - d2val * Math.Sin(mytheta)) / 2
        triangle_vertex(3, 2) = (y1val + d1val * Math.Sin(mytheta) + d2val * Math.Cos(mytheta) + y1val + d2val * Math.Cos(mytheta)) / 2
        triangle_vertex(5, 1) = x1val + d1val * Math.Cos(mytheta)
        triangle_vertex(5, 2) = y1val + d1val * Math.Sin(mytheta)
        triangle_vertex(7, 1) = x1val
        triangle_vertex(7, 2) = y1val

        'define the edge midpoints
        triangle_vertex(2, 1) = 0.5 * (triangle_vertex(1, 1) + triangle_vertex(3, 1))
        ' Continuing the example, the midpoints are (1,1.5), (3,1.5) and (2,0). The seven points
        ' therefore run (0,0), (1,1.5), (2,3), (3,1.5), (4,0), (2,0), (0,0).
        triangle_vertex(2, 2) = 0.5 * (triangle_vertex(1, 2) + triangle_vertex(3, 2))
        triangle_vertex(4, 1) = 0.5 * (triangle_vertex(3, 1) + triangle_vertex(5, 1))
        triangle_vertex(4, 2) = 0.5 * (triangle_vertex(3, 2) + triangle_vertex(5, 2))
        triangle_vertex(6, 1) = 0.5 * (triangle_vertex(5, 1) + triangle_vertex(7, 1))
        triangle_vertex(6, 2) = 0.5 * (triangle_vertex(5, 2) + triangle_vertex(7, 2))

        'this is needed for the chart functions to create the triangle, it takes in x data and y data as seperate paramters
        Dim xdata(6) As Double
        Dim ydata(6) As Double
        Dim n As Integer
        ' UBound on a 2-D array gives its first dimension's upper bound, 7, so rows 1 to 7 map to
        ' zero-based indices 0 to 6.
        For n = 1 To UBound(triangle_vertex)
            xdata(n - 1) = triangle_vertex(n, 1)
            ydata(n - 1) = triangle_vertex(n, 2)
        Next

        'chart the triangle
        MAD_Propz.Chart.Series.Add(shape_name.Text)
        MAD_Propz.Chart.Series.Item(shape_name.Text).ChartType = DataVisualization.Charting.SeriesChartType.Line
        MAD_Propz.Chart.Series.Item(shape_name.Text).Points.DataBindXY(xdata, ydata)
        MAD_Propz.Chart.Series.Item(shape_name.Text).BorderWidth = 3

        'calculating the area, centroid, and inertia of triangle-----------------------------
        Dim AREA As Double = Polygon_Operations.Polygon_Area_Chart(MAD_Propz.Chart.Series(shape_name.Text)) 'chart area calculation

        ' The ReDim sizes are replaced by the arrays the calls return. Only indices 1 and 2 of the
        ' centroid, and 1 to 3 of the inertias, are read.
        Dim centroid_ As Double()
        ReDim centroid_(2)
        centroid_ = Polygon_Operations.polygon_centroid_chart(MAD_Propz.Chart.Series(shape_name.Text)) 'chart centroid calculation
        Dim ybar As Double
        Dim zbar As Double
        ybar = centroid_(1)
        zbar = centroid_(2)

        Dim inertias As Double()
        ReDim inertias(3)
        inertias = Polygon_Operations.polygon_inertia_chart(MAD_Propz.Chart.Series(shape_name.Text)) 'chart interia calculation
        Dim centroid_inertia_yy As Double
        Dim centroid_inertia_zz As Double
        Dim centroid_inertia_yz As Double
        centroid_inertia_yy = inertias(1)
        Dim EIyy_value As Double
        ' Each centroidal inertia is multiplied by this shape's axial modulus to give a bending
        ' stiffness.
        EIyy_value = centroid_inertia_yy * E_value
        centroid_inertia_zz = inertias(2)
        Dim EIzz_value As Double
        EIzz_value = centroid_inertia_zz * E_value
        centroid_inertia_yz = inertias(3)
        Dim EIyz_value As Double
        EIyz_value = centroid_inertia_yz * E_value
        '-------------------------------------------------------------------------------------

        'store section property data of latest shape (real properties-i.e not influence coeff.)
        sect_props(num_shapes, 0) = Val(modulus.Text)           'property                          
        ' Row num_shapes holds this shape's modulus-weighted properties. The EAyc, EAyc^2, EAzc,
        ' EAzc^2 and EAyczc columns are moments of EA about the origin axes, formed from the
        ' centroid.
        sect_props(num_shapes, 1) = AREA                        'A 
        sect_props(num_shapes, 2) = ybar                        'yc
        sect_props(num_shapes, 3) = zbar                        'zc
        sect_props(num_shapes, 4) = AREA * E_value                'EA
        sect_props(num_shapes, 5) = AREA * E_value * ybar         'EAyc             
        sect_props(num_shapes, 6) = AREA * E_value * (ybar ^ 2)   'EAyc^2
        sect_props(num_shapes, 7) = AREA * E_value * zbar         'EAzc
        sect_props(num_shapes, 8) = AREA * E_value * (zbar ^ 2)   'EAzc^2
        sect_props(num_shapes, 9) = AREA * E_value * ybar * zbar  'EAyczc
        sect_props(num_shapes, 10) = EIyy_value               'EIyy
        sect_props(num_shapes, 11) = EIzz_value               'EIzz
        sect_props(num_shapes, 12) = EIyz_value               'EIyz
        ' The principal stiffnesses are the mean of EIyy and EIzz plus or minus the Mohr's circle
        ' radius. Example with EIyy=2, EIzz=4, EIyz=1: mean 3, radius sqrt(1+1)=1.414, so the max
        ' is 4.414 and the min is 1.586.
        sect_props(num_shapes, 13) = 0.5 * (EIyy_value + EIzz_value) + ((EIyz_value ^ 2) + (0.5 * (EIyy_value - EIzz_value)) ^ 2) ^ 0.5   'principal EI (max)
        sect_props(num_shapes, 14) = 0.5 * (EIyy_value + EIzz_value) - ((EIyz_value ^ 2) + (0.5 * (EIyy_value - EIzz_value)) ^ 2) ^ 0.5   'principal EI (min)
        shape_min_x(num_shapes) = xdata.Min
        shape_max_x(num_shapes) = xdata.Max
        ' When EIyy and EIzz agree within 0.01 percent, the atan denominator is near zero. The
        ' angle is then set directly: 45 degrees if EIyz is non-negligible, otherwise 0.
        If Math.Abs(1 - EIyy_value / EIzz_value) < 0.0001 Then
            If Not (EIyz_value < 0.00000001 And EIyz_value > -0.00000001) Then
                sect_props(num_shapes, 15) = 45
            Else
                sect_props(num_shapes, 15) = 0
            End If
        Else
            ' Half of atan(2 EIyz/(EIzz-EIyy)) converted to degrees, which is why the factor is
            ' 90/pi. Example with EIyy=2, EIzz=4, EIyz=1: atan(1)=0.7854 rad, times 28.648, gives
            ' 22.5 degrees.
            sect_props(num_shapes, 15) = 28.647889789276146 * Math.Atan((2 * (EIyz_value)) / (EIzz_value - EIyy_value))    'theta_p
        End If
        ' These columns take the raw text, converted implicitly; each passed IsNumeric above.
        ' Columns 19 and 20 start at zero.
        sect_props(num_shapes, 16) = shear_modulus.Text         'shear modulus
        sect_props(num_shapes, 17) = nu.Text         'Poisson's ratio
        sect_props(num_shapes, 18) = theta.Text         'theta offset
        sect_props(num_shapes, 19) = 0
        sect_props(num_shapes, 20) = 0

        'these are the values that are plugged into the form if user modifies this shape
        shape_form_data(num_shapes, 1) = shape_x1.Text
        ' Only x1, y1, d1 and d2 are kept here. The name, color, moduli and theta are already held
        ' in shape_names, shape_colors and sect_props.
        shape_form_data(num_shapes, 2) = shape_y1.Text
        shape_form_data(num_shapes, 3) = d1.Text
        shape_form_data(num_shapes, 4) = d2.Text

        ' Called once this row is complete and before the principal axes are drawn, since the axes
        ' read row 0 of sect_props.
        update_propz_tot()

        'assigning color to triangle plot
        Select Case color_list.Text

            ' These cases match the eleven names that clear_Click restores. Text outside them
            ' leaves the series color unset here.
            Case "black"

                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Black

            Case "red"

                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Red

            Case "yellow"

                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Yellow

            Case "blue"

                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Blue

            Case "orange"

                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Orange

            Case "green"

                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Green

            Case "magenta"

                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Magenta

            Case "cyan"

                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Cyan

            Case "purple"

                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Purple

            Case "coral"

                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Coral

            Case "gray"

                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Gray

        End Select

        ' The first shape defines the plotting bounds; later shapes can only widen them, never
        ' shrink them.
        If num_shapes = 1 Then

            'set limits on the coordinate system 
            xmin = xdata.Min
            xmax = xdata.Max
            ymin = ydata.Min
            ymax = ydata.Max

        Else

            'bifurcate into cases- if shape data is max beyond current assigned max, then reassign, etc.
            If xdata.Min < xmin Then

                xmin = xdata.Min

            End If

            If xdata.Max > xmax Then

                xmax = xdata.Max

            End If

            If ydata.Min < ymin Then

                ymin = ydata.Min

            End If

            If ydata.Max > ymax Then

                ymax = ydata.Max

            End If

        End If

        Dim delta_y As Double
        ' The spans are padded by 10 percent. In the triangle example, x runs 0 to 4 and y runs 0
        ' to 3, giving delta_x 4.4 and delta_y 3.3.
        delta_y = 1.1 * Math.Abs(ymin - ymax)
        Dim delta_x As Double
        delta_x = 1.1 * Math.Abs(xmin - xmax)

        center_chart() 'centers the chart (x,y) according to regions found above

        'chart fill for triangles
        MAD_Propz.Chart.Series.Add(shape_name.Text & "_fill")
        ' The companion "_fill" series copies the outline's color below, so it is created after
        ' the color has been assigned.
        MAD_Propz.Chart.Series.Item(shape_name.Text & "_fill").ChartType = DataVisualization.Charting.SeriesChartType.Point
        MAD_Propz.Chart.Series.Item(shape_name.Text & "_fill").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        MAD_Propz.Chart.Series.Item(shape_name.Text & "_fill").MarkerSize = small_contour_marker_size
        MAD_Propz.Chart.Series.Item(shape_name.Text & "_fill").MarkerBorderWidth = 0
        MAD_Propz.Chart.Series.Item(shape_name.Text & "_fill").MarkerColor = MAD_Propz.Chart.Series.Item(shape_name.Text).Color

        'fill triangles if fill toggle on
        If fill_toggle Then
            ' When fill is on, the existing fill is cleared and every shape is refilled, not just
            ' the new one.
            clear_fill()
            fill_shapes()
        End If

        'recalculating principal axes
        'show the principal axes if toggled on or if first shape
        If principal_toggle = True Or num_shapes = 1 Then

            ' Each axis is drawn as three points through the centroid held in row 0 of sect_props,
            ' at the angle in row 0, column 13. Each axis reaches twice the larger padded span on
            ' both sides, for example 8.8 in the triangle example. Setting principal_toggle means
            ' the first shape always shows the axes.
            Dim axes_length As Double
            axes_length = 2 * Math.Max(delta_x, delta_y)

            'convert theta_p into radians
            Dim theta_p_radians As Double
            theta_p_radians = 0.017453292500000002 * sect_props(0, 13)

            MAD_Propz.Chart.Series.Item("prin1").Points.Clear()

            'generate points in chart to draw lines representing principal axes
            MAD_Propz.Chart.Series.Item("prin1").Points.AddXY(sect_props(0, 2) + axes_length * Math.Cos(theta_p_radians), sect_props(0, 3) + axes_length * Math.Sin(theta_p_radians))
            MAD_Propz.Chart.Series.Item("prin1").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series.Item("prin1").Points.AddXY(sect_props(0, 2) - axes_length * Math.Cos(theta_p_radians), sect_props(0, 3) - axes_length * Math.Sin(theta_p_radians))
            MAD_Propz.Chart.Series.Item("prin2").Points.Clear()
            ' prin2 runs along (sin, -cos), which is prin1's direction turned by 90 degrees, so
            ' the two lines cross at right angles at the centroid.
            MAD_Propz.Chart.Series.Item("prin2").Points.AddXY(sect_props(0, 2) + axes_length * Math.Sin(theta_p_radians), sect_props(0, 3) - axes_length * Math.Cos(theta_p_radians))
            MAD_Propz.Chart.Series.Item("prin2").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series.Item("prin2").Points.AddXY(sect_props(0, 2) - axes_length * Math.Sin(theta_p_radians), sect_props(0, 3) + axes_length * Math.Cos(theta_p_radians))

            principal_toggle = True

        End If

        'recalculating centroid
        'reset the centroid if toggle on or this is the first shape
        If num_shapes = 1 Then

            ' For the first shape the flag is cleared and toggle_centroid is called. For later
            ' shapes this happens only while the marker is shown, and only after the old
            ' "centroid" series is removed so it is not duplicated.
            centroid_toggle = False
            toggle_centroid()

        Else

            If centroid_toggle = True Then
                MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroid"))
                centroid_toggle = False
                toggle_centroid()
            End If

        End If

        'recalculating centroids of shapes 
        'reset if toggle is on or first shape
        If num_shapes = 1 Then

            ' Same pattern as above, but for the per-shape "centroids" series.
            shape_centroids_toggle = False
            toggle_shape_centroids()

        Else

            If shape_centroids_toggle Then
                MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroids"))
                shape_centroids_toggle = False
                toggle_shape_centroids()
            End If

        End If

        If names_toggle Then

            'toggle the names on the new shape (need to place text right in the middle of the shape)
            MAD_Propz.Chart.Series.Item(shape_name.Text).Points(1).Label = shape_name.Text
            ' The label is placed on point 1, the midpoint of the edge from corner 1 to the apex,
            ' which is (1,1.5) in the example.
            MAD_Propz.Chart.Series.Item(shape_name.Text).Points(1).LabelBackColor = Color.White 'color the background of the label
            MAD_Propz.Chart.Series.Item(shape_name.Text).Points(1).LabelBorderColor = MAD_Propz.Chart.Series.Item(shape_name.Text).Color
            MAD_Propz.Chart.Series.Item(shape_name.Text).Font = New Font("Arial", 11.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            MAD_Propz.Chart.Series.Item(shape_name.Text).Points(1).LabelForeColor = MAD_Propz.Chart.Series.Item(shape_name.Text).Color

        End If

        If coord_sys_toggle Then

            update_coord_sys()

        End If

        ' Adding a shape changes the section, so earlier loads, stresses, strains, twist and batch
        ' results are reset to zero or blank.
        clear_stress_strain_plots()
        sect_loads(1) = 0
        sect_loads(2) = 0
        sect_loads(3) = 0
        sect_loads(4) = 0
        sect_loads(5) = 0
        sect_loads(6) = 0

        MAD_Propz.Loads_row2.Controls("Vx_value").Text = ""
        MAD_Propz.Loads_row2.Controls("Vy_value").Text = ""
        MAD_Propz.Loads_row2.Controls("Pz_value").Text = ""
        MAD_Propz.Loads_row2.Controls("Mx_value").Text = ""
        MAD_Propz.Loads_row2.Controls("My_value").Text = ""
        MAD_Propz.Loads_row2.Controls("Mz_value").Text = ""
        MAD_Propz.stress_row2.Controls("sigzz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls("sigzz_max_value").Text = ""


        sect_stress(5) = 0
        sect_stress(6) = 0
        MAD_Propz.stress_row2.Controls("epszz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls("epszz_max_value").Text = ""
        MAD_Propz.stress_row2.Controls("sigxz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls("sigxz_max_value").Text = ""
        MAD_Propz.stress_row2.Controls("sigyz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls("sigyz_max_value").Text = ""
        MAD_Propz.twist_row2.Controls("twist_value").Text = ""

        sect_stress(7) = 0
        sect_stress(8) = 0

        clear_batch_results()

        'flip shape if relevant    
        If flip_x_check.Checked Then
            ' Flipping comes after the properties are stored and before the intersection checks,
            ' so those checks see the flipped outline. The x flip box maps to "Vertical" and the y
            ' flip box to "Horizontal", with (x1,y1) passed along.
            flip_shape(shape_name.Text, x1val, y1val, "Vertical")
        End If

        If flip_y_check.Checked Then
            flip_shape(shape_name.Text, x1val, y1val, "Horizontal")
        End If

        'delete shape if it intersects another shape
        If shape_intersects_another(shape_name.Text) Then
            ' On either intersection the new shape is deleted and the dialog stays open for
            ' correction. Only a shape that passes both checks closes the dialog.
            MsgBox("Intersection detected with shape '" & intersected_shape & "'. Please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            delete_shape(shape_name.Text)
        ElseIf polygon_intersects_itself(MAD_Propz.Chart.Series.Item(shape_name.Text)) Then
            MsgBox("Shape intersects itself, please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            delete_shape(shape_name.Text)
        Else
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Blanks every text box and combo except the color list, whose items are reloaded with the
    ''' eleven names that ok_Click can color.
    ''' </summary>
    Private Sub clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear.Click

        Dim cont As Control
        For Each cont In Me.Controls
            If cont.Name <> "color_list" And (TypeName(cont) = "TextBox" Or TypeName(cont) = "ComboBox") Then
                cont.Text = ""
            End If
        Next

        color_list.Items.Clear()
        color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})
        flip_x_check.Checked = False
        flip_y_check.Checked = False

    End Sub

    ''' <summary>
    ''' Runs on every close, including cancel and the refusal at load. Control returns to
    ''' Modify_Shapes if an edit is still pending and that form exists, otherwise to the main form.
    ''' A successful edit has already cleared editing_shape in ok_Click, so it ends in the last
    ''' branch.
    ''' </summary>
    Private Sub Triangular_Shape_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        restore_shape_for_editing()

        If editing_shape = True Then
            If Modify_Shapes.Created Then
                Modify_Shapes.Show()
                Modify_Shapes.Enabled = True
                Modify_Shapes.TopMost = True
            Else
                MAD_Propz.Enabled = True
            End If
            editing_shape = False
        Else
            MAD_Propz.Enabled = True
        End If

        MAD_Propz.Chart.Focus()

    End Sub

    ''' <summary>
    ''' Choosing an entry hands input to the chart: this form is disabled and sent back, both
    ''' coordinate boxes show a prompt, and waiting_for_shape_x_y_point is set. Nothing in this
    ''' class enables the form again.
    ''' </summary>
    Private Sub shape_x1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_x1.SelectedIndexChanged
        clear_stress_strain_plots()
        MAD_Propz.Enabled = True
        Me.Enabled = False 'turn off form input boxes

        Me.SendToBack()
        shape_x1.Text = "Choose chart point"
        shape_y1.Text = "Choose chart point"
        MAD_Propz.BringToFront()
        make_shape_markers_big()
        make_chart_big()

        waiting_for_shape_x_y_point = True

    End Sub

    ''' <summary>
    ''' Same steps as the shape_x1 handler, so either box starts point picking.
    ''' </summary>
    Private Sub shape_y1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_y1.SelectedIndexChanged
        clear_stress_strain_plots()
        MAD_Propz.Enabled = True
        Me.Enabled = False 'turn off form input boxes

        Me.SendToBack()
        shape_x1.Text = "Choose chart point"
        shape_y1.Text = "Choose chart point"
        MAD_Propz.BringToFront()
        make_shape_markers_big()
        make_chart_big()

        waiting_for_shape_x_y_point = True

    End Sub

    ''' <summary>
    ''' The chosen name is passed through the shared mat_switch, and the lookup is queued with
    ''' BeginInvoke. This lets the combo finish its selection change before its Text is replaced
    ''' with a number.
    ''' </summary>
    Private Sub modulus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles modulus.SelectedIndexChanged
        mat_switch = modulus.Text
        BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))

    End Sub

    Private Sub shear_modulus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shear_modulus.SelectedIndexChanged
        mat_switch = shear_modulus.Text
        BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))

    End Sub

    Private Sub nu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nu.SelectedIndexChanged
        mat_switch = nu.Text
        BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))

    End Sub


    ''' <summary>
    ''' Searches the homogeneous list first, then the composites, and jumps out with i at the first
    ''' match. Homogeneous rows supply E, G and nu from columns 2, 4 and 5; composite rows supply
    ''' them from columns 11, 13 and 14. A name found in neither list, such as a typed number,
    ''' changes nothing.
    ''' </summary>
    Private Sub Update_Material_Properties()

        Dim i As Integer
        For i = 1 To num_materials

            If homo_mat_array(i, 1) = mat_switch Then

                GoTo change_item_homo

            End If


        Next

        For i = 1 To num_composites


            If compo_mat_array(i, 1) = mat_switch Then

                GoTo change_item_compo

            End If

        Next

        Exit Sub


change_item_homo:
        modulus.Text = homo_mat_array(i, 2)
        shear_modulus.Text = homo_mat_array(i, 4)
        nu.Text = homo_mat_array(i, 5)
        Exit Sub

change_item_compo:
        modulus.Text = compo_mat_array(i, 11)
        shear_modulus.Text = compo_mat_array(i, 13)
        nu.Text = compo_mat_array(i, 14)


    End Sub

    ''' <summary>
    ''' Parameterless signature that lets Update_Material_Properties be passed to BeginInvoke.
    ''' </summary>
    Public Delegate Sub combodelegate()

End Class
