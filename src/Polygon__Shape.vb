Imports System.IO
Public Class Polygon__Shape
    Public Delegate Sub combodelegate()

    ''' <summary>
    ''' Beyond 30 shapes a warning is shown and setup stops. While this form is open the main form
    ''' is disabled and both are kept on top; FormClosed re-enables it.
    ''' </summary>
    Private Sub Polygon__Shape_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If num_shapes > 30 And Not editing_shape Then
            MsgBox("You have reached the maximum number of shapes allowed for a section.", MsgBoxStyle.Exclamation)
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If

        MAD_Propz.Enabled = False
        MAD_Propz.TopMost = True
        Me.TopMost = True
        Me.Location = MAD_Propz.centerForm(Me)

        'If in english units change labels for elastic modulus and shear modulus
        If Not units_toggle = "metric" Then
            E_label.Text = "Msi"
            G_label.Text = "Msi"
        End If

        'Sets the header alignment for the columns in the data grid view table
        Me.points_table.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomCenter
        Me.points_table.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomCenter
        Me.points_table.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomCenter

        'Check if this form is being invoked to modify an existing shape. If it 
        'is not, populate the point number column in the data grid view table
        Dim i As Integer
        ' New shapes get 300 blank rows numbered 1 to 300 in the Pt# column. When editing, the
        ' rows are expected to be filled before this form loads.
        If Not editing_shape Then 'populate form with point numbers
            For i = 0 To 299
                points_table.Rows.Add()
                points_table.Rows(i).Cells(0).Value = i + 1
            Next
        End If

        'Populate material property combo boxes with materials
        For i = 1 To num_materials
            modulus.Items.Add(homo_mat_array(i, 1))
            shear_modulus.Items.Add(homo_mat_array(i, 1))
            nu.Items.Add(homo_mat_array(i, 1))
        Next
        For i = 1 To num_composites
            modulus.Items.Add(compo_mat_array(i, 1))
            shear_modulus.Items.Add(compo_mat_array(i, 1))
            nu.Items.Add(compo_mat_array(i, 1))
        Next
    End Sub

    ''' <summary>
    ''' Hands control back to Modify_Shapes if it is still open, otherwise to the main form. The
    ''' editing flag is cleared so the next open starts as a new shape.
    ''' </summary>
    Private Sub Polygon__Shape_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        restore_shape_for_editing()

        If editing_shape Then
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

    Private Sub clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear.Click
        For Each ctrl As Control In Me.Controls
            ' Resets every TextBox and ComboBox except the colour list. Coordinates in
            ' points_table are not touched.
            If Not ctrl.Name = "color_list" And (TypeName(ctrl) = "TextBox" Or TypeName(ctrl) = "ComboBox") Then
                ctrl.Text = ""
            End If
        Next
        ' Rebuilding the items also drops the current colour choice, so a colour must be picked
        ' again.
        color_list.Items.Clear()
        color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})
    End Sub

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click

        Dim A As Double
        Dim centroid(2) As Double
        Dim x_centroid As Double, y_centroid As Double
        Dim Ixx As Double, Ixy As Double, Iyy As Double
        Dim inertias_cr(3) As Double
        Dim Ixx_cr As Double, Ixy_cr As Double, Iyy_cr As Double
        Dim i As Integer
        Dim xcoords As Double(), ycoords As Double()
        Dim h As Double, w As Double
        Dim text_box As Object

        'Flag any text fields containing values too large with input box highlighted
        For Each text_box In Me.Controls
            ' Only the numeric entry boxes are range-checked here. Non-numeric text passes and is
            ' caught by the specific checks below.
            If (TypeName(text_box) = "TextBox" Or TypeName(text_box) = "ComboBox") And text_box.Name <> "color_list" And text_box.Name <> "shape_name" Then
                If IsNumeric(text_box.text) Then
                    ' The text is converted to Double by late binding for this comparison.
                    If text_box.text > 1 * 10 ^ 10 Or text_box.text < -1 * 10 ^ 10 Then
                        MsgBox("Please do not enter numbers greater than 1e10 or less than -1e10", MsgBoxStyle.Exclamation)
                        text_box.focus()
                        Exit Sub
                    End If
                End If
            End If
        Next

        'Check for valid shape name
        If shape_name.Text = "" Then
            MsgBox("Please give shape a name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        ElseIf Len(shape_name.Text) > 30 Then
            MsgBox("Shape names may not contain more than 30 characters", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If

        'Check for valid color choice
        If color_list.Text = "" Then
            MsgBox("Please choose a color for the section.", MsgBoxStyle.Exclamation)
            color_list.Focus()
            Exit Sub
        End If

        'Prevent section name from ending with certain reserved dummy shape name endings
        If Microsoft.VisualBasic.Right(shape_name.Text, 5) = "_fill" Or shape_name.Text = "epszz" _
        Or shape_name.Text = "sigzz" Or shape_name.Text = "centroid" Or shape_name.Text = "centroids" _
        Or shape_name.Text = "prin1" Or shape_name.Text = "prin2" Then
            MsgBox("The name you have chose for the shape is reserved, please choose another name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If

        'Check material property entries
        If Not (IsNumeric(modulus.Text) And Val(modulus.Text) > 0) Then
            MsgBox("Axial modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            modulus.Focus()
            Exit Sub
        End If
        If Not (IsNumeric(shear_modulus.Text) And Val(shear_modulus.Text) > 0) Then
            MsgBox("Shear modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            shear_modulus.Focus()
            Exit Sub
        End If
        If Not IsNumeric(nu.Text) Then
            MsgBox("Poisson's ratio must be a number.", MsgBoxStyle.Exclamation)
            nu.Focus()
            Exit Sub
        End If

        'Check points definitons
        Dim num_pts As Integer
        num_pts = 0
        points_table.ClearSelection()
        ' Counts points until the first row where both coordinate cells are empty. A row with only
        ' one filled cell is rejected inside the loop.
        Do While Not (Text_Functions.IsNullOrWhiteSpace(points_table.Rows(num_pts).Cells(1).Value) And Text_Functions.IsNullOrWhiteSpace(points_table.Rows(num_pts).Cells(2).Value))
            If Text_Functions.IsNullOrWhiteSpace(points_table.Rows(num_pts).Cells(1).Value) Then
                MsgBox("x coordinate of point " & num_pts + 1 & " is blank.", MsgBoxStyle.Exclamation)
                points_table.Rows(num_pts).Cells(1).Selected = True
                Exit Sub
            ElseIf Not IsNumeric(points_table.Rows(num_pts).Cells(1).Value) Then
                MsgBox("x coordinate of point " & num_pts + 1 & " is not a number. Please re-enter.", MsgBoxStyle.Exclamation)
                points_table.Rows(num_pts).Cells(1).Selected = True
                Exit Sub
            ElseIf points_table.Rows(num_pts).Cells(1).Value > 1 * 10 ^ 10 Or points_table.Rows(num_pts).Cells(1).Value < -1 * 10 ^ 10 Then
                MsgBox("Please do not enter coordinate values greater than 1e10 or less than -1e10", MsgBoxStyle.Exclamation)
                points_table.Rows(num_pts).Cells(1).Selected = True
                Exit Sub
            End If
            If Text_Functions.IsNullOrWhiteSpace(points_table.Rows(num_pts).Cells(2).Value) Then
                MsgBox("y coordinate of point " & num_pts + 1 & " is blank.", MsgBoxStyle.Exclamation)
                points_table.Rows(num_pts).Cells(2).Selected = True
                Exit Sub
            ElseIf Not IsNumeric(points_table.Rows(num_pts).Cells(2).Value) Then
                MsgBox("y coordinate of point " & num_pts + 1 & " is not a number. Please re-enter.", MsgBoxStyle.Exclamation)
                points_table.Rows(num_pts).Cells(2).Selected = True
                Exit Sub
            ElseIf points_table.Rows(num_pts).Cells(2).Value > 1 * 10 ^ 10 Or points_table.Rows(num_pts).Cells(2).Value < -1 * 10 ^ 10 Then
                MsgBox("Please do not enter coordinate values greater than 1e10 or less than -1e10", MsgBoxStyle.Exclamation)
                points_table.Rows(num_pts).Cells(2).Selected = True
                Exit Sub
            End If

            ' Stops at the last row so Rows(num_pts) is never read past the table. With all 300
            ' rows filled, num_pts ends at 300.
            If num_pts + 1 > points_table.RowCount - 1 Then 'Reached last initialized point 
                num_pts = num_pts + 1
                Exit Do
            End If
            num_pts = num_pts + 1
        Loop

        'See that points have been defined before polygon is created
        If num_pts = 0 Then
            MsgBox("Please enter point coordintes by hand or by importing a CSV text file.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Check to see that first point matches last point in table so polygon is a closed loop
        If Val(points_table.Rows(0).Cells(1).Value) = Val(points_table.Rows(num_pts - 1).Cells(1).Value) And Val(points_table.Rows(0).Cells(2).Value) = Val(points_table.Rows(num_pts - 1).Cells(2).Value) Then
            'OK - Closed loop
        Else
            MsgBox("Polygon must be a closed loop, i.e. coordinates of last point must be the same as the first point.", MsgBoxStyle.Exclamation)
            points_table.Rows(num_pts - 1).Cells(1).Selected = True
            points_table.Rows(num_pts - 1).Cells(2).Selected = True
            Exit Sub
        End If

        'Check to make sure no blanks exist between cells in points table
        For i = num_pts To points_table.RowCount - 1
            If points_table.Rows(i).Cells(1).Value <> "" Or points_table.Rows(i).Cells(2).Value <> "" Then
                MsgBox("Blank spaces found between data pairs. Please check point definition. ", MsgBoxStyle.Exclamation)
                points_table.Rows(i).Cells(1).Selected = True
                Exit Sub
            End If
        Next

        'Close Modify_Shapes form if invoked form this form, so that newly modified shape is reflected in the Modify_Shapes listbox
        'Delete current version of shape that is going to be modified before re-populating newly modified version from this form
        If editing_shape Then
            If name_taken_by_another_shape(shape_name) Then Exit Sub
            ' Deleting the old version before the name check lets an edited shape keep its own
            ' name.
            Modify_Shapes.Close()
            delete_shape(shape_for_editing)
            editing_shape = False
        End If

        'Determine name of new shape and add to list of shapes
        If num_shapes = 0 Then
            num_shapes = 1
            shape_names(num_shapes) = shape_name.Text
        Else
            For i = 1 To num_shapes
                If shape_names(i) = shape_name.Text Then
                    MsgBox("Please choose a unique name for this shape.", MsgBoxStyle.Exclamation)
                    shape_name.Text = ""
                    shape_name.Focus()
                    Exit Sub
                End If
            Next
            num_shapes = num_shapes + 1
            shape_names(num_shapes) = shape_name.Text
        End If
        shape_colors(num_shapes) = color_list.Text

        'Find modulus for section props calculation
        Dim Elastic_Mod As Double
        Elastic_Mod = Val(modulus.Text)

        'Input type code
        shape_types(num_shapes) = "Polygon"

        'Input coordinates in array
        ReDim xcoords(0 To num_pts - 1), ycoords(0 To num_pts - 1)
        ' Cell values are converted to Double by late binding. They were already checked as
        ' numeric above.
        For i = 1 To num_pts
            xcoords(i - 1) = points_table.Rows(i - 1).Cells(1).Value
            ycoords(i - 1) = points_table.Rows(i - 1).Cells(2).Value
        Next

        'Create shape on chart
        MAD_Propz.Chart.Series.Add(shape_name.Text)
        MAD_Propz.Chart.Series(shape_name.Text).ChartType = DataVisualization.Charting.SeriesChartType.Line
        MAD_Propz.Chart.Series(shape_name.Text).Points.DataBindXY(xcoords, ycoords)
        MAD_Propz.Chart.Series(shape_name.Text).BorderWidth = 3

        'Check polygon on chart for crossed sides. If it intersects itself, reject this 
        'shape and remove from chart and generate error message. Check area. If area is zero, reject the shape; if negative, re-order
        'points (counter- vs clockwise) so that area is positive and generate message
        If polygon_intersects_itself(MAD_Propz.Chart.Series(shape_name.Text)) = True Then
            MsgBox("Polygon intersects itself, please re-enter point coordinates.", MsgBoxStyle.Exclamation)
            MAD_Propz.Chart.Series.Remove(MAD_Propz.Chart.Series(shape_name.Text))
            num_shapes = num_shapes - 1
            Exit Sub
        End If
        If Polygon_Area_Chart(MAD_Propz.Chart.Series(shape_name.Text)) = 0 Then
            MsgBox("Polygon has zero area, please check points and re-enter.", MsgBoxStyle.Exclamation)
            MAD_Propz.Chart.Series.Remove(MAD_Propz.Chart.Series(shape_name.Text))
            num_shapes = num_shapes - 1
            Exit Sub
        ElseIf Polygon_Area_Chart(MAD_Propz.Chart.Series(shape_name.Text)) < 0 Then
            ' A negative signed area is treated as counter-clockwise order. reverse_points flips
            ' it, so the area read below is positive.
            MsgBox("Polygon points appear to have been entered counter-clockwise so they have been reversed automatically.", MsgBoxStyle.Exclamation)
            reverse_points(shape_name.Text)
        End If

        'At least 3 points plus the closing point are needed to form a closed polygon loop.
        If num_pts < 4 Then
            MsgBox("Only " & num_pts & " points have been detected but a minimum of four points are required.", MsgBoxStyle.Exclamation)
            MAD_Propz.Chart.Series.Remove(MAD_Propz.Chart.Series(shape_name.Text))
            num_shapes = num_shapes - 1
            Exit Sub
        End If

        'Calculate section properties
        A = Polygon_Area_Chart(MAD_Propz.Chart.Series(shape_name.Text)) 'Constant stress assumption
        centroid = polygon_centroid_chart(MAD_Propz.Chart.Series(shape_name.Text))
        x_centroid = centroid(1)
        y_centroid = centroid(2)
        inertias_cr = polygon_inertia_chart(MAD_Propz.Chart.Series(shape_name.Text))
        Ixx_cr = inertias_cr(1)
        ' Stored inertias are modulus-weighted. The plain geometric values are kept in the _cr
        ' variables.
        Ixx = Ixx_cr * Elastic_Mod
        Iyy_cr = inertias_cr(2)
        Iyy = Iyy_cr * Elastic_Mod
        Ixy_cr = inertias_cr(3)
        Ixy = Ixy_cr * Elastic_Mod

        'Check if principal area properites can not be found due to a negative area and throw out shape
        If A < 0 Or Ixx_cr < 0 Or Iyy_cr < 0 Then
            MsgBox("Polygon could not be generated, please check points and re-enter.", MsgBoxStyle.Exclamation)
            MAD_Propz.Chart.Series.Remove(MAD_Propz.Chart.Series(shape_name.Text))
            num_shapes = num_shapes - 1
            shape_name.Focus()
            Exit Sub
        End If

        'Populate existing variables for this shape (throwing out ones not needed but keeping dummy var places)
        sect_props(num_shapes, 0) = Val(modulus.Text)
        sect_props(num_shapes, 1) = A
        sect_props(num_shapes, 2) = x_centroid
        sect_props(num_shapes, 3) = y_centroid
        ' These are modulus-weighted area and first and second moments about the origin. For
        ' example, A = 2, E = 10 and x_centroid = 3 give column 4 = 20, column 5 = 60 and column 6
        ' = 180.
        sect_props(num_shapes, 4) = A * Elastic_Mod
        sect_props(num_shapes, 5) = A * Elastic_Mod * x_centroid
        sect_props(num_shapes, 6) = A * Elastic_Mod * x_centroid ^ 2
        sect_props(num_shapes, 7) = A * Elastic_Mod * y_centroid
        sect_props(num_shapes, 8) = A * Elastic_Mod * y_centroid ^ 2
        sect_props(num_shapes, 9) = A * Elastic_Mod * x_centroid * y_centroid
        sect_props(num_shapes, 10) = Ixx
        sect_props(num_shapes, 11) = Iyy
        sect_props(num_shapes, 12) = Ixy
        ' These are the mean of Ixx and Iyy plus or minus the Mohr's circle radius. For example,
        ' Ixx = 4, Iyy = 2 and Ixy = 1 give a mean of 3 and a radius of sqrt(2), so about 4.414
        ' and 1.586.
        sect_props(num_shapes, 13) = 0.5 * (Ixx + Iyy) + ((Ixy) ^ (2) + (0.5 * (Ixx - Iyy)) ^ (2)) ^ (0.5) 'Theta_P1
        sect_props(num_shapes, 14) = 0.5 * (Ixx + Iyy) - ((Ixy) ^ (2) + (0.5 * (Ixx - Iyy)) ^ (2)) ^ (0.5) 'Theta_P2
        ' These are per-shape x extents, kept apart from the section-wide bounds updated below.
        shape_min_x(num_shapes) = xcoords.Min
        shape_max_x(num_shapes) = xcoords.Max

        'Add shear modulus, Poisson ratio, and form factor
        update_shape_propz(shape_name.Text) 'principal angle (column 15) as after any move
        sect_props(num_shapes, 16) = CDbl(shear_modulus.Text)
        sect_props(num_shapes, 17) = CDbl(nu.Text)
        sect_props(num_shapes, 18) = 0 'Zero form factor for polygon
        sect_props(num_shapes, 19) = 0 'Ixx intialized for batch results
        sect_props(num_shapes, 20) = 0 'Iyy intialized for batch results

        'Set original shape properties for editing if neccessary
        shape_form_data(num_shapes, 1) = 0
        shape_form_data(num_shapes, 2) = 0
        shape_form_data(num_shapes, 3) = 0
        shape_form_data(num_shapes, 4) = 0

        'Update total section props shown on form1
        update_propz_tot()

        'Assign color to chart polygon
        Select Case color_list.Text
            Case "black"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Black
            Case "red"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Red
            Case "yellow"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Yellow
            Case "blue"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Blue
            Case "orange"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Orange
            Case "green"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Green
            Case "magenta"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Magenta
            Case "cyan"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Cyan
            Case "purple"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Purple
            Case "coral"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Coral
            Case "gray"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Gray
        End Select

        ' Update min and max bounds of shape
        If num_shapes = 1 Then
            xmin = xcoords.Min
            xmax = xcoords.Max
            ymin = ycoords.Min
            ymax = ycoords.Max
        Else
            If xcoords.Min < xmin Then
                xmin = xcoords.Min
            End If
            If xcoords.Max > xmax Then
                xmax = xcoords.Max
            End If
            If ycoords.Min < ymin Then
                ymin = ycoords.Min
            End If
            If ycoords.Max > ymax Then
                ymax = ycoords.Max
            End If
        End If

        'Obtain current size of chart before fill is adjusted
        h = 1.1 * (Math.Abs(ymin - ymax))
        w = 1.1 * (Math.Abs(xmin - xmax))

        'Center chart based on changing min and max bounds
        center_chart()

        'Create new "_fill" series for chart and use same color as section
        MAD_Propz.Chart.Series.Add(shape_name.Text & "_fill")
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").ChartType = DataVisualization.Charting.SeriesChartType.Point
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle 'Setup so that fill is series of data point
        ' The fill series starts empty in the shape's colour. fill_shapes populates it only when
        ' filling is on.
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerSize = small_contour_marker_size
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerBorderWidth = 0
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerColor = MAD_Propz.Chart.Series(shape_name.Text).Color

        '--Check for section with shape filling on/off ------
        If fill_toggle Then
            clear_fill()
            fill_shapes()
        End If

        '----Check for section with principal axes on/off  ----------
        If principal_toggle Or num_shapes = 1 Then 'first shape included to initialize existing dummy data series on chart
            'Create temporary coordinate systems on chart
            Dim l As Double, Theta_P1 As Double
            ' Axis lines are twice the larger padded extent so they reach past the section. For
            ' example, a 10 by 4 section gives w = 11, h = 4.4 and l = 22.
            l = 2 * Math.Max(w, h)
            ' sect_props(0, 13) is taken as an angle in degrees. The factor is pi/180.
            Theta_P1 = 0.0174532925 * sect_props(0, 13)

            'Redine princial axes for section
            MAD_Propz.Chart.Series("prin1").Points.Clear()
            ' Each axis is a three-point line through the section centroid. prin2 uses the
            ' direction (sin, -cos), which is perpendicular to prin1.
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) + (l) * Math.Cos(Theta_P1), sect_props(0, 3) + (l) * Math.Sin(Theta_P1))
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) - (l) * Math.Cos(Theta_P1), sect_props(0, 3) - (l) * Math.Sin(Theta_P1))
            MAD_Propz.Chart.Series("prin2").Points.Clear()
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) + (l) * Math.Sin(Theta_P1), sect_props(0, 3) - (l) * Math.Cos(Theta_P1))
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) - (l) * Math.Sin(Theta_P1), sect_props(0, 3) + (l) * Math.Cos(Theta_P1))

            'Reset principal axes toggle
            principal_toggle = True
        End If

        'Toggle centroid on or on left off left toggle
        If num_shapes = 1 Then
            centroid_toggle = False
            toggle_centroid()
        ElseIf centroid_toggle Then
            ' The existing series is removed first so a fresh one can be built for the updated
            ' section.
            MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroid"))
            centroid_toggle = False
            toggle_centroid()
        End If

        'Toggle shape centroids on or on left off left toggle
        If num_shapes = 1 Then
            shape_centroids_toggle = False
            toggle_shape_centroids()
        ElseIf shape_centroids_toggle Then
            MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroids"))
            shape_centroids_toggle = False
            toggle_shape_centroids()
        End If

        'Add shape name label if names_toggle is true
        If names_toggle Then
            ' The label sits on the second point. At least four points are guaranteed above, so
            ' Points(1) exists.
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).Label = shape_name.Text
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBackColor = Color.White
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBorderColor = MAD_Propz.Chart.Series(shape_name.Text).Color
            MAD_Propz.Chart.Series(shape_name.Text).Font = New Drawing.Font("Arial", 11.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelForeColor = MAD_Propz.Chart.Series(shape_name.Text).Color
        End If

        'Update_coordinate system size. This has to be done after number of sections and section props are updated so program knows if shapes 
        'are positive or negative.
        If coord_sys_toggle Then
            update_coord_sys()
        End If

        'Clear totals for batch flexural, axial, shear, torsion results and loads from form 1 since chart has been updated with new shape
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

        'Check if new shape intersects with another. If so delete new shape and show a message.
        If shape_intersects_another(shape_name.Text) Then
            MsgBox("Intersection detected with shape '" & intersected_shape & "'. Please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            delete_shape(shape_name.Text)
            Exit Sub
        End If

        Me.Close()
    End Sub

    Private Sub button_pick_polygon_points_Click(ByVal sender As Object, ByVal e As EventArgs) Handles button_pick_polygon_points.Click

        '---Set up to let user pick points of polygon chart ---

        Dim your_choice As DialogResult
        ' Picking replaces the table contents, so confirmation is asked first.
        your_choice = MessageBox.Show("This will overwrite any current data in the points table, are you sure you wish to continue?", "Please Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If your_choice <> DialogResult.Yes Then
            Exit Sub
        End If

        MsgBox("Click chart once to add a polygon point and double-click when all points have been added.", MsgBoxStyle.Information)

        '--- Disable fill/stress-strain plotting ----
        clear_fill()
        fill_toggle = False
        clear_stress_strain_plots()

        '--- Move query menu behind forms ----
        Me.Enabled = False
        Query.SendToBack()
        Me.SendToBack() '-- necessary to eliminate overlap

        '--- Enable chart -------
        MAD_Propz.Enabled = True
        MAD_Propz.BringToFront()

        '--- Determine chart size, flag waiting for points ----
        make_chart_big()
        waiting_for_region_points = True

    End Sub

    Private Sub Import_File_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Import_File_Button.Click

        ' Set up open file dialogue box
        OpenFileDialog1.Title = "Please Select a CSV Text File"
        OpenFileDialog1.FileName = Nothing
        OpenFileDialog1.InitialDirectory = System.IO.Directory.GetCurrentDirectory 'Current Directory
        OpenFileDialog1.Filter = "CSV Text Files|*.txt;*.csv|All Files|*.*" 'Look for text files in pop-up box
        ' The result is ignored here. The import itself runs in the FileOk handler, which is
        ' raised only when a file is accepted.
        OpenFileDialog1.ShowDialog() 'Display dialogue box

    End Sub

    ''' <summary>
    ''' Loads one x,y pair per line into points_table. Every rejection, a malformed line too,
    ''' restores the 300 blank numbered rows before exiting.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk

        Dim file As String
        Dim num_pts As Integer

        '--- Open file ----
        num_pts = 0
        file = OpenFileDialog1.FileName.ToString
        If file IsNot Nothing Then

            'Confirm overwriting of the points table
            Dim your_choice As DialogResult

            your_choice = MessageBox.Show("This will overwrite any current data in the points table, are you sure you wish to continue?", "Please Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If your_choice <> DialogResult.Yes Then
                Exit Sub
            End If
            ' Rows are added back one per imported line. The table then holds only as many rows as
            ' the file supplies.
            points_table.Rows.Clear()

            'Read form CSV Text file. If file contains errors, clear points_table and close file
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(OpenFileDialog1.FileName.ToString())

                MyReader.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                MyReader.TrimWhiteSpace = True
                MyReader.SetDelimiters(",")

                While Not MyReader.EndOfData 'Load fields from line if another line exists
                    Try 'Continue reading until exhausted and error checking
                        Dim currentRow As String() = MyReader.ReadFields()
                        If currentRow.Count > 2 Then
                            ' The reported line number is the count of rows imported so far plus
                            ' one.
                            MsgBox("Line " & points_table.Rows.Count + 1 & " of file contains more than 2 values. Please correct and re-import file.")
                            blank_points_table()
                            Exit Sub
                        ElseIf currentRow.Count < 2 Then
                            MsgBox("Line " & points_table.Rows.Count + 1 & " of file contains less than 2 values. Please correct and re-import file.")
                            blank_points_table()
                            Exit Sub
                        Else
                            ' An empty field fails the IsNumeric test that follows, so blank
                            ' values are still rejected.
                            If currentRow(0) Is Nothing Then
                                MsgBox("x coordinate of point " & points_table.Rows.Count + 1 & " is blank. Please correct and re-import file.", MsgBoxStyle.Exclamation)
                                blank_points_table()
                                Exit Sub
                            ElseIf Not IsNumeric(currentRow(0)) Then
                                MsgBox("x coordinate of point " & points_table.Rows.Count + 1 & " is not a number. Please correct and re-import file.", MsgBoxStyle.Exclamation)
                                blank_points_table()
                                Exit Sub
                            ElseIf currentRow(0) > 1 * 10 ^ 10 Or currentRow(0) < -1 * 10 ^ 10 Then
                                MsgBox("Please do not enter coordinate values greater than 1e10 or less than -1e10. Please modify file and re-import.", MsgBoxStyle.Exclamation)
                                blank_points_table()
                                Exit Sub
                            End If
                            If currentRow(1) Is Nothing Then
                                MsgBox("y coordinate of point " & points_table.Rows.Count + 1 & " is blank. Please correct and re-import file.", MsgBoxStyle.Exclamation)
                                blank_points_table()
                                Exit Sub
                            ElseIf Not IsNumeric(currentRow(1)) Then
                                MsgBox("y coordinate of point " & points_table.Rows.Count + 1 & " is not a number. Please correct and re-import file.", MsgBoxStyle.Exclamation)
                                blank_points_table()
                                Exit Sub
                            ElseIf currentRow(1) > 1 * 10 ^ 10 Or currentRow(1) < -1 * 10 ^ 10 Then
                                MsgBox("Please do not enter coordinate values greater than 1e10 or less than -1e10. Please modify file and re-import.", MsgBoxStyle.Exclamation)
                                blank_points_table()
                                Exit Sub
                            End If
                            num_pts = num_pts + 1
                            ' The 300-point limit matches the 300 rows the table is given for
                            ' manual entry.
                            If num_pts > 300 Then
                                MsgBox("Maximum number of polygon points (300) has been exceeded, points import cancelled.")
                                blank_points_table()
                                Exit Sub
                            End If
                            points_table.Rows.Add()
                            ' Row numbers are taken from the row count right after Add, so they
                            ' stay 1-based.
                            points_table.Rows(points_table.Rows.Count - 1).Cells(0).Value = points_table.Rows.Count
                            points_table.Rows(points_table.Rows.Count - 1).Cells(1).Value = currentRow(0)
                            points_table.Rows(points_table.Rows.Count - 1).Cells(2).Value = currentRow(1)
                        End If
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        MsgBox("File format not valid. Please correct and re-open file.")
                        blank_points_table()
                        Exit Sub
                    Finally
                    End Try

                End While
            End Using

        End If

    End Sub

    ''' <summary>The 300 blank numbered rows the table is given for entry.</summary>
    Private Sub blank_points_table()
        points_table.Rows.Clear()
        For i As Integer = 0 To 299
            points_table.Rows.Add()
            points_table.Rows(i).Cells(0).Value = i + 1
        Next
    End Sub

    Private Sub modulus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles modulus.SelectedIndexChanged
        ' The chosen material name is saved here because the handler below overwrites the combo
        ' text with a number.
        mat_switch = modulus.Text
        ' Deferred with BeginInvoke. Setting a combo's Text inside its own SelectedIndexChanged
        ' would be overwritten when the selection commits the item text.
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    Private Sub shear_modulus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shear_modulus.SelectedIndexChanged
        mat_switch = shear_modulus.Text
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    Private Sub nu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nu.SelectedIndexChanged
        mat_switch = nu.Text
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub


    ''' <summary>
    ''' Looks up mat_switch among homogeneous materials first, then composites. It fills E, G and nu
    ''' from columns 2, 4 and 5 for homogeneous materials, or 11, 13 and 14 for composites.
    ''' </summary>
    Private Sub Update_Material_Properties()
        Dim j As Integer
        For j = 1 To num_materials
            If homo_mat_array(j, 1) = mat_switch Then
                GoTo found_it_homo
            End If
        Next

        For j = 1 To num_composites
            If compo_mat_array(j, 1) = mat_switch Then
                GoTo found_it_compo
            End If
        Next

        Exit Sub

found_it_homo:

        modulus.Text = homo_mat_array(j, 2)
        shear_modulus.Text = homo_mat_array(j, 4)
        nu.Text = homo_mat_array(j, 5)
        Exit Sub

found_it_compo:

        modulus.Text = compo_mat_array(j, 11)
        shear_modulus.Text = compo_mat_array(j, 13)
        nu.Text = compo_mat_array(j, 14)

    End Sub
End Class
