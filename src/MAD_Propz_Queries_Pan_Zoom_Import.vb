' Handles the main form's query buttons, chart navigation and shape import from a comma-delimited
' text file. The three query buttons share one gate (no other open form, at least one shape, a
' filled-in load value), then disable this form and show a query form. Every pan, zoom and reset
' edits the Minimum and Maximum of ChartArea1's axes, then refreshes the overlays through
' update_coord_sys and toggle_principal when their flags are set. The import handler validates the
' file line by line, converts values when the file's units differ from units_toggle, and passes
' everything to import_form_load.
Partial Class MAD_Propz
    Inherits System.Windows.Forms.Form

    Private Sub Stress_Strain_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stress_Strain_Button.Click
        Chart.Focus()
        ' With two or more forms open the click returns silently, so at most one query window sits
        ' over this form at a time.
        If My.Application.OpenForms.Count >= 2 Then
            Exit Sub
        ElseIf num_shapes = 0 Then
            MsgBox("Please add a shape to the section first.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Loads_row2.Controls.Item("Vx_value").Text = "" Then  'Check if loads have been applied
            MsgBox("Please apply loads to the section first.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            ' Disabling this form stops edits to the section while the query form, shown
            ' modelessly by Show, is open; dropping TopMost keeps this form from staying above it.
            Me.Enabled = False
            Me.TopMost = False
            Stress_Query.Show()
        End If
    End Sub


    ''' <summary>
    ''' Same gate and hand-off as Stress_Strain_Button_Click, opening Shape_Loading_Query instead.
    ''' </summary>
    Private Sub Region_Analysis_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Region_Analysis_Button.Click
        Chart.Focus()
        If My.Application.OpenForms.Count >= 2 Then
            Exit Sub
        ElseIf num_shapes = 0 Then
            MsgBox("Please add a shape to the section first.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Loads_row2.Controls.Item("Vx_value").Text = "" Then  'Check if loads have been applied
            MsgBox("Please apply loads to the section first.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            Me.Enabled = False
            Me.TopMost = False
            Shape_Loading_Query.Show()
        End If
    End Sub


    ''' <summary>
    ''' Same gate and hand-off as Stress_Strain_Button_Click, opening Load__Shift instead.
    ''' </summary>
    Private Sub Load_Shift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Load_Shift.Click
        Chart.Focus()
        If My.Application.OpenForms.Count >= 2 Then
            Exit Sub
        ElseIf num_shapes = 0 Then
            MsgBox("Please add a shape to the section first.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Loads_row2.Controls.Item("Vx_value").Text = "" Then  'Check if loads have been applied
            MsgBox("Please apply loads to the section first.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            Me.Enabled = False
            Me.TopMost = False
            Load__Shift.Show()
        End If
    End Sub

    Private Sub chart_pan_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chart_pan_up.Click
        Chart.Focus()
        Dim y_shift As Double
        Dim yrange As Double

        yrange = Math.Abs(Chart.ChartAreas("ChartArea1").AxisY.Minimum - Chart.ChartAreas("ChartArea1").AxisY.Maximum)
        ' The step is one fifteenth of the current span, so a pan moves the view by the same share
        ' at any zoom: a Y axis from 0 to 150 shifts by 10 to become 10 to 160.
        y_shift = yrange / 15
        ' Both limits move by the same amount, so the span and the grid interval are unchanged.
        Chart.ChartAreas("ChartArea1").AxisY.Minimum = Chart.ChartAreas("ChartArea1").AxisY.Minimum + y_shift
        Chart.ChartAreas("ChartArea1").AxisY.Maximum = Chart.ChartAreas("ChartArea1").AxisY.Maximum + y_shift

        If coord_sys_toggle Then
            update_coord_sys()
        End If
        ' principal_toggle is cleared before toggle_principal is called, so that call sees the
        ' flag off; every view change in this file repeats this sequence after the optional
        ' update_coord_sys.
        If principal_toggle Then
            principal_toggle = False
            toggle_principal()
        End If
    End Sub

    Private Sub chart_pan_down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chart_pan_down.Click
        Chart.Focus()
        Dim y_shift As Double
        Dim x_shift As Double
        Dim yrange As Double
        Dim xrange As Double

        yrange = Math.Abs(Chart.ChartAreas("ChartArea1").AxisY.Minimum - Chart.ChartAreas("ChartArea1").AxisY.Maximum)
        ' Mirror of pan up: both Y limits drop by one fifteenth of the span.
        y_shift = yrange / 15
        Chart.ChartAreas("ChartArea1").AxisY.Minimum = Chart.ChartAreas("ChartArea1").AxisY.Minimum - y_shift
        Chart.ChartAreas("ChartArea1").AxisY.Maximum = Chart.ChartAreas("ChartArea1").AxisY.Maximum - y_shift

        If coord_sys_toggle Then
            update_coord_sys()
        End If
        If principal_toggle Then
            principal_toggle = False
            toggle_principal()
        End If
    End Sub

    Private Sub chart_pan_left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chart_pan_left.Click
        Chart.Focus()
        Dim y_shift As Double
        Dim x_shift As Double
        Dim yrange As Double
        Dim xrange As Double

        xrange = Math.Abs(Chart.ChartAreas("ChartArea1").AxisX.Minimum - Chart.ChartAreas("ChartArea1").AxisX.Maximum)
        ' Pans on the X axis by one fifteenth of its span; a range of -30 to 30 moves to -34 to
        ' 26.
        x_shift = xrange / 15
        Chart.ChartAreas("ChartArea1").AxisX.Minimum = Chart.ChartAreas("ChartArea1").AxisX.Minimum - x_shift
        Chart.ChartAreas("ChartArea1").AxisX.Maximum = Chart.ChartAreas("ChartArea1").AxisX.Maximum - x_shift

        If coord_sys_toggle Then
            update_coord_sys()
        End If
        If principal_toggle Then
            principal_toggle = False
            toggle_principal()
        End If
    End Sub

    Private Sub chart_pan_right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chart_pan_right.Click
        Chart.Focus()
        Dim y_shift As Double
        Dim x_shift As Double
        Dim yrange As Double
        Dim xrange As Double

        xrange = Math.Abs(Chart.ChartAreas("ChartArea1").AxisX.Minimum - Chart.ChartAreas("ChartArea1").AxisX.Maximum)
        ' Mirror of pan left: both X limits rise by one fifteenth of the span.
        x_shift = xrange / 15
        Chart.ChartAreas("ChartArea1").AxisX.Minimum = Chart.ChartAreas("ChartArea1").AxisX.Minimum + x_shift
        Chart.ChartAreas("ChartArea1").AxisX.Maximum = Chart.ChartAreas("ChartArea1").AxisX.Maximum + x_shift

        If coord_sys_toggle Then
            update_coord_sys()
        End If
        If principal_toggle Then
            principal_toggle = False
            toggle_principal()
        End If
    End Sub

    Private Sub chart_zoom_in_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chart_zoom_in.Click
        Chart.Focus()
        Dim grid_interval As Double
        Dim y_shift As Double
        Dim x_shift As Double
        Dim yrange As Double
        Dim xrange As Double

        xrange = Math.Abs(Chart.ChartAreas("ChartArea1").AxisX.Minimum - Chart.ChartAreas("ChartArea1").AxisX.Maximum)
        yrange = Math.Abs(Chart.ChartAreas("ChartArea1").AxisY.Minimum - Chart.ChartAreas("ChartArea1").AxisY.Maximum)

        'The following code changes the range used for the Chart plotting by setting the Minimum and Maximum
        'x and y values for the axes.
        y_shift = yrange / 25
        ' Each limit moves inward by a twenty-fifth of its span, so the span shrinks by 8 percent:
        ' X from 0 to 100 becomes 4 to 96.
        x_shift = xrange / 25
        Chart.ChartAreas("ChartArea1").AxisX.Minimum = Chart.ChartAreas("ChartArea1").AxisX.Minimum + x_shift
        Chart.ChartAreas("ChartArea1").AxisX.Maximum = Chart.ChartAreas("ChartArea1").AxisX.Maximum - x_shift
        Chart.ChartAreas("ChartArea1").AxisY.Minimum = Chart.ChartAreas("ChartArea1").AxisY.Minimum + y_shift
        Chart.ChartAreas("ChartArea1").AxisY.Maximum = Chart.ChartAreas("ChartArea1").AxisY.Maximum - y_shift

        If coord_sys_toggle Then
            update_coord_sys()
        End If
        If principal_toggle Then
            principal_toggle = False
            toggle_principal()
        End If

        ' Spans are measured again after the change, since the grid spacing must follow the new
        ' view.
        xrange = Math.Abs(Chart.ChartAreas("ChartArea1").AxisX.Minimum - Chart.ChartAreas("ChartArea1").AxisX.Maximum)
        yrange = Math.Abs(Chart.ChartAreas("ChartArea1").AxisY.Minimum - Chart.ChartAreas("ChartArea1").AxisY.Maximum)
        ' Both axes take a tenth of the new X span as their interval, so grid steps are equal in X
        ' and Y; for 4 to 96 the interval is 9.2.
        grid_interval = xrange / 10
        Chart.ChartAreas("ChartArea1").AxisX.Interval = grid_interval
        Chart.ChartAreas("ChartArea1").AxisY.Interval = grid_interval
    End Sub

    Private Sub chart_zoom_out_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chart_zoom_out.Click
        Chart.Focus()
        ' Any runtime error in the axis changes below jumps to label 10, which recenters the chart
        ' instead of leaving a partial zoom.
        On Error GoTo 10
        Dim grid_interval As Double
        Dim y_shift As Double
        Dim x_shift As Double
        Dim yrange As Double
        Dim xrange As Double

        xrange = Math.Abs(Chart.ChartAreas("ChartArea1").AxisX.Minimum - Chart.ChartAreas("ChartArea1").AxisX.Maximum)
        yrange = Math.Abs(Chart.ChartAreas("ChartArea1").AxisY.Minimum - Chart.ChartAreas("ChartArea1").AxisY.Maximum)

        'The following code changes the range used for the Chart plotting by setting the Minimum and Maximum
        'x and y values for the axes.
        y_shift = yrange / 25
        ' Each limit moves outward by a twenty-fifth of its span, enlarging it by 8 percent: 0 to
        ' 100 becomes -4 to 104 with an interval of 10.8. Zooming out after zooming in does not
        ' restore the span exactly, as 92 grows only to 99.36.
        x_shift = xrange / 25
        Chart.ChartAreas("ChartArea1").AxisX.Minimum = Chart.ChartAreas("ChartArea1").AxisX.Minimum - x_shift
        Chart.ChartAreas("ChartArea1").AxisX.Maximum = Chart.ChartAreas("ChartArea1").AxisX.Maximum + x_shift
        Chart.ChartAreas("ChartArea1").AxisY.Minimum = Chart.ChartAreas("ChartArea1").AxisY.Minimum - y_shift
        Chart.ChartAreas("ChartArea1").AxisY.Maximum = Chart.ChartAreas("ChartArea1").AxisY.Maximum + y_shift

        If coord_sys_toggle Then
            update_coord_sys()
        End If
        If principal_toggle Then
            principal_toggle = False
            toggle_principal()
        End If

        xrange = Math.Abs(Chart.ChartAreas("ChartArea1").AxisX.Minimum - Chart.ChartAreas("ChartArea1").AxisX.Maximum)
        yrange = Math.Abs(Chart.ChartAreas("ChartArea1").AxisY.Minimum - Chart.ChartAreas("ChartArea1").AxisY.Maximum)
        grid_interval = xrange / 10
        Chart.ChartAreas("ChartArea1").AxisX.Interval = grid_interval
        Chart.ChartAreas("ChartArea1").AxisY.Interval = grid_interval

        Exit Sub
10:
        ' Error path: center_chart rebuilds the view, then the overlays are refreshed as on the
        ' normal path.
        center_chart()
        If coord_sys_toggle Then
            update_coord_sys()
        End If
        If principal_toggle Then
            principal_toggle = False
            toggle_principal()
        End If

    End Sub

    Private Sub chart_reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chart_reset.Click
        Chart.Focus()
        ' center_chart sets the view; the overlay refresh follows, as in the pan and zoom
        ' handlers.
        center_chart()

        If coord_sys_toggle Then
            update_coord_sys()
        End If
        If principal_toggle Then
            principal_toggle = False
            toggle_principal()
        End If

    End Sub

    Private Sub chart_center_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chart_center.Click
        Chart.Focus()
        MsgBox("Double-clicking anywhere on the chart will re-center the chart about the clicked location.", MsgBoxStyle.Exclamation)
    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub Point_Picking_Cancel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Point_Picking_Cancel.MouseUp
    End Sub

    Private Sub Chart_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseWheel
        ' Each wheel notch routes to the button handlers, so wheel zoom uses the same 8 percent
        ' step; a Delta of zero does nothing.
        If e.Delta > 0 Then chart_zoom_in_Click(sender, e)
        If e.Delta < 0 Then chart_zoom_out_Click(sender, e)
    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Dim file_path As String
        Dim shape_type As String
        Dim shape As String
        Dim color As String
        Dim units As String
        Dim tablength As Integer
        ' All three arrays are filled from index 1, so shapearray uses slots 1 to 20 and
        ' poly_points rows 1 to 300.
        Dim shape_props(6) As Double
        Dim shapearray(20) As Double
        Dim poly_points(300, 2) As Double
        file_path = OpenFileDialog1.FileName.ToString

        Dim linenumber As Integer = 0
        Dim polygonpointcounter As Integer = 0
        If file_path IsNot Nothing Then
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(file_path)
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.TrimWhiteSpace = True
                MyReader.SetDelimiters(",")

                While Not MyReader.EndOfData
                    Try
                        ' LineNumber is read before ReadFields, so it names the line about to be
                        ' parsed; it starts at 1, which the header test relies on.
                        linenumber = MyReader.LineNumber
                        Dim importarray As String() = MyReader.ReadFields()
                        If linenumber = 1 Then
                            ' Header fields: the literal *SHAPE, a free-form shape name, a type
                            ' from the fixed list, a colour from the fixed list, and english or
                            ' metric. Any mismatch jumps to label 10.
                            If importarray.Count <> 5 Then GoTo 10
                            If importarray(0) <> "*SHAPE" Then GoTo 10
                            shape = importarray(1)
                            If importarray(2) = "Rectangle" Or importarray(2) = "Circle" Or importarray(2) = "Triangle" _
                            Or importarray(2) = "Fillet" Or importarray(2) = "Radius" Or importarray(2) = "Angle" _
                            Or importarray(2) = "C" Or importarray(2) = "Z" Or importarray(2) = "T" Or importarray(2) = "I" _
                            Or importarray(2) = "Hat" Or importarray(2) = "Channel" Or importarray(2) = "Tube" _
                            Or importarray(2) = "Polygon" Then
                                shape_type = importarray(2)
                            Else : GoTo 10
                            End If
                            If importarray(3) = "black" Or importarray(3) = "blue" Or importarray(3) = "green" Or importarray(3) = "yellow" Or importarray(3) = "red" _
                            Or importarray(3) = "orange" Or importarray(3) = "magenta" Or importarray(3) = "cyan" Or importarray(3) = "purple" Or importarray(3) = "coral" _
                            Or importarray(3) = "gray" Then
                                color = importarray(3)
                            Else : GoTo 10
                            End If
                            If importarray(4) = "english" Or importarray(4) = "metric" Then
                                units = importarray(4)
                            Else : GoTo 10
                            End If
                        End If
                        If linenumber = 3 Then
                            For i = 1 To 6
                                ' The field count is checked inside the loop, so a short line
                                ' fails on the first pass before any out-of-range index is read.
                                If importarray.Count <> 6 OrElse Not IsNumeric(importarray(i - 1)) Then GoTo 10
                                shape_props(i) = importarray(i - 1)
                            Next
                        End If
                        If linenumber = 4 Then
                            For k = 1 To 4
                                For i = 1 To 5
                                    If importarray Is Nothing OrElse importarray.Count <> 5 OrElse Not IsNumeric(importarray(i - 1)) Then GoTo 10
                                    shapearray(i + 5 * (k - 1)) = importarray(i - 1)
                                Next
                                linenumber = MyReader.LineNumber
                                importarray = MyReader.ReadFields()
                            Next
                        End If
                        ' Extra lines in a non-Polygon file are read and ignored.
                        If linenumber >= 9 And shape_type = "Polygon" Then
                            If importarray.Count <> 2 Then GoTo 10
                            If Not IsNumeric(importarray(0)) Then GoTo 10
                            If Not IsNumeric(importarray(1)) Then GoTo 10

                            polygonpointcounter = polygonpointcounter + 1
                            ' The cap matches the 300 rows of poly_points; the import stops with a
                            ' message and nothing is passed to import_form_load.
                            If polygonpointcounter > 300 Then
                                MsgBox("Maximum number of polygon points (300) has been exceeded, shape import cancelled.")
                                Exit Sub
                            End If

                            poly_points(polygonpointcounter, 1) = importarray(0)
                            poly_points(polygonpointcounter, 2) = importarray(1)
                        End If
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        MsgBox("File format not valid. Please correct and re-open file.")
                        Exit Sub
                    End Try
                End While
            End Using
        Else
10:         MsgBox("Format of line number " & linenumber & " not valid. Please correct and re-open file.")
            Exit Sub
        End If

        ' Conversion runs only when the file's units differ from units_toggle; when they match,
        ' the values pass through unchanged.
        If units = "english" And units_toggle = "metric" Then
            For i = 1 To 17
                ' Slots 1 to 17 are multiplied by 25.4, except slot 13 and zero entries; slots 18
                ' to 20 are never scaled. A 2 in slot 1 becomes 50.8.
                If Not shapearray(i) = 0 And Not i = 13 Then
                    ' Tube shapes also keep slots 16 and 17 at their file values.
                    If shape_type = "Tube" And (i = 16 Or i = 17) Then Continue For
                    shapearray(i) = shapearray(i) * 25.4
                End If
            Next
            ' Only the first two shape_props, the modulus and the shear modulus, are scaled by 6.895.
            ' The other four keep their file values. The metric-to-english branch divides by the
            ' same factor, so converting both ways returns the original value.
            shape_props(1) = shape_props(1) * 6.895
            shape_props(2) = shape_props(2) * 6.895
            For i = 1 To polygonpointcounter
                ' Every stored polygon point, and only those up to polygonpointcounter, is scaled
                ' by the same 25.4 as the shape dimensions.
                poly_points(i, 1) = poly_points(i, 1) * 25.4
                poly_points(i, 2) = poly_points(i, 2) * 25.4
            Next
        ElseIf units = "metric" And units_toggle = "english" Then
            For i = 1 To 17
                If Not shapearray(i) = 0 And Not i = 13 Then
                    If shape_type = "Tube" And (i = 16 Or i = 17) Then Continue For
                    shapearray(i) = shapearray(i) / 25.4
                End If
            Next
            shape_props(1) = shape_props(1) / 6.895
            shape_props(2) = shape_props(2) / 6.895
            For i = 1 To polygonpointcounter
                poly_points(i, 1) = poly_points(i, 1) / 25.4
                poly_points(i, 2) = poly_points(i, 2) / 25.4
            Next
        End If

        ' polygonpointcounter tells import_form_load how many rows of poly_points are filled; it
        ' is zero for shapes other than Polygon.
        Call import_form_load(shape, shape_type, color, shapearray, shape_props, poly_points, polygonpointcounter)

    End Sub
End Class
