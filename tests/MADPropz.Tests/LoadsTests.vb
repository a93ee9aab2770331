Imports MAD_Propz.Global_Variables

''' <summary>
''' Drives the main form's loading, load shift, contour, range, threshold and units controls as a
''' user would. It checks the text the program writes into the result rows, and it reads the shared
''' Global_Variables arrays and indices directly after each action.
''' </summary>
Public Class LoadsTests

    ''' <summary>
    ''' Starts from an empty section and adds one rectangle with its corner at the origin, b along x
    ''' and h along y, with a typed modulus of 200 and shear modulus of 80, so stresses and strains
    ''' can be worked out by hand.
    ''' </summary>
    Private Shared Function Rect(ByVal b As String, ByVal h As String) As MAD_Propz.MAD_Propz
        Dim f = Harness.Fresh()
        Harness.AddRect("R1", "0", "0", b, h, modulus:="200", shear:="80")
        Return f
    End Function

    ''' <summary>
    ''' Reaches the single load case window through the toolbox, fills it, clicks OK and pumps
    ''' events. The window is returned so a test can inspect it or cancel it. A typed point is set
    ''' only when x is non-empty, and then y is set with it; otherwise the point fields keep
    ''' whatever they held.
    ''' </summary>
    Private Shared Function Apply(ByVal f As MAD_Propz.MAD_Propz, ByVal pz As String, ByVal mx As String, ByVal my As String, ByVal where As String, Optional ByVal x As String = "", Optional ByVal y As String = "") As MAD_Propz.Loading
        f.Loads_Toolbox_Launch.PerformClick()
        MAD_Propz.My.MyProject.Forms.Loads_Toolbox.Single_LC_Button.PerformClick()
        Dim l = MAD_Propz.My.MyProject.Forms.Loading
        ' Vx, Vy and Mz are blanked, and Pz, Mx and My are overwritten on every call, so nothing
        ' typed earlier into these fields of the window is left in them.
        l.Vx_.Text = "" : l.Vy_.Text = "" : l.Pz_.Text = pz : l.Mx_.Text = mx : l.My_.Text = my : l.Mz_.Text = ""
        l.Load_Application_Point.Text = where
        If x <> "" Then l.load_app_x.Text = x : l.load_app_y.Text = y
        ' OK is where the input is checked. A refusal shows a message box, which the harness
        ' records in Said and answers, and the window stays open, as the checks test shows.
        l.ok.PerformClick()
        Harness.Pump()
        Return l
    End Function

    ''' <summary>
    ''' Searches the four result rows of the main form for a control of that name and returns its
    ''' text from the first row holding it, or Nothing when no row does.
    ''' </summary>
    Private Shared Function Text(ByVal f As MAD_Propz.MAD_Propz, ByVal name As String) As String
        For Each row As Control In New Control() {f.Loads_row2, f.stress_row2, f.stress_row3, f.Propz_Row_2}
            If row.Controls.ContainsKey(name) Then Return row.Controls(name).Text
        Next
        Return Nothing
    End Function

    ''' <summary>The 10 x 20 rectangle with Pz = 1000 and Mx = 10000 at its centroid: sigma from -10 to 20 MPa.</summary>
    Private Shared Function Bent() As MAD_Propz.MAD_Propz
        ' Pz/A = 1000/200 = 5 MPa and Mx*c/I = 10000*10/6666.7 = 15 MPa, so the extremes are 5 -
        ' 15 = -10 and 5 + 15 = 20.
        Dim f = Rect("10", "20")
        Apply(f, "1000", "10000", "", "Section Centroid")
        Return f
    End Function

    ''' <summary>Cancels the loading window, then closes the toolbox behind it, as the user does.</summary>
    Private Shared Sub Shut(ByVal l As MAD_Propz.Loading)
        ' Cancel closes only the loading window; the toolbox is closed as well so that the next
        ' Apply opens it again from the launch button.
        l.cancel.PerformClick()
        MAD_Propz.My.MyProject.Forms.Loads_Toolbox.Close()
        Harness.Pump()
    End Sub

    <Fact>
    Public Sub Loads_at_the_centroid_give_the_hand_stresses()
        ' 10 x 20 rectangle, E = 200 GPa: A = 200 mm^2, I = 10*20^3/12 = 6666.7 mm^4, c = 10 mm.
        Dim f = Rect("10", "20")
        ' Pz alone at the centroid makes no moment, so the stress is uniform and the minimum and
        ' maximum show the same value.
        Apply(f, "1000", "", "", "Section Centroid")
        Assert.Equal("1.000e+3", Text(f, "Pz_value"))
        Assert.Equal("0.000e+0", Text(f, "Mx_value"))
        ' Pz/A = 5 MPa everywhere; strain 5 MPa / 200 GPa = 25 microstrain.
        Assert.Equal("5.000e+0", Text(f, "sigzz_min_value"))
        Assert.Equal("5.000e+0", Text(f, "sigzz_max_value"))
        Assert.Equal("2.500e+1", Text(f, "epszz_max_value"))
        ' A thousands separator is read as part of the number.
        Apply(f, "", "10,000", "", "Section Centroid")
        ' Mx*c/I = 10000*10/6666.7 = 15 MPa, tension at the top edge.
        Assert.Equal("-1.500e+1", Text(f, "sigzz_min_value"))
        ' The earlier Pz = 1000 does not add in: the blank Pz of this application leaves the
        ' extremes symmetric about zero, so only the latest application's loads act.
        Assert.Equal("1.500e+1", Text(f, "sigzz_max_value"))
        ' The kept extreme indices are looked up in the point coordinates, so this checks where
        ' the extremes sit, to 6 decimal places: the maximum on the top edge y = 20 and the
        ' minimum on the bottom edge y = 0.
        Assert.Equal(20.0, sigzz_ycoord(sigzz_max_index), 6)
        Assert.Equal(0.0, sigzz_ycoord(sigzz_min_index), 6)
    End Sub

    <Fact>
    Public Sub A_typed_point_off_the_centroid_moves_the_moments()
        Dim f = Rect("10", "20")
        ' Pz = 1000 at (7, 12): 2 off the centroid (5, 10) each way.
        Apply(f, "1000", "", "", "Input Point Directly", "7", "12")
        ' The moments are Pz times the offsets: Mx = 1000 * 2 = 2000 from the y offset and My =
        ' -1000 * 2 = -2000 from the x offset, the sign of My being the program's convention as
        ' these values show.
        Assert.Equal("2.000e+3", Text(f, "Mx_value"))
        Assert.Equal("-2.000e+3", Text(f, "My_value"))
        ' 5 + 2000*10/6666.7 + 2000*5/1666.7 = 5 + 3 + 6 at (10, 20); 5 - 3 - 6 at (0, 0).
        Assert.Equal("1.400e+1", Text(f, "sigzz_max_value"))
        Assert.Equal("-4.000e+0", Text(f, "sigzz_min_value"))
    End Sub

    <Fact>
    Public Sub A_point_picked_on_the_chart_is_the_application_point()
        Dim f = Rect("10", "20")
        f.Loads_Toolbox_Launch.PerformClick()
        MAD_Propz.My.MyProject.Forms.Loads_Toolbox.Single_LC_Button.PerformClick()
        Dim l = MAD_Propz.My.MyProject.Forms.Loading
        l.Pz_.Text = "1000"
        l.Load_Application_Point.Text = "Choose Point from Plot"
        Harness.Pump()
        ' With Choose Point from Plot selected, a mouse-up at chart value (10, 20), the
        ' rectangle's top-right corner, writes the picked point into the fields as whole numbers.
        Harness.ChartMouse("OnMouseUp", 10, 20)
        Assert.Equal("10", l.load_app_x.Text)
        Assert.Equal("20", l.load_app_y.Text)
        l.ok.PerformClick()
        Harness.Pump()
        ' Offsets 5 in x and 10 in y from the centroid (5, 10).
        Assert.Equal("1.000e+4", Text(f, "Mx_value"))
        Assert.Equal("-5.000e+3", Text(f, "My_value"))
    End Sub

    <Fact>
    Public Sub The_loading_window_checks_give_their_message_and_change_nothing()
        Dim f = Harness.Fresh()
        Dim l = Apply(f, "1000", "", "", "Section Centroid")
        ' With no shape in the section this message comes first and refuses even otherwise valid
        ' loads.
        Assert.Equal("Please add a shape to the section first.", Harness.Said.Last())
        Shut(l)
        f = Rect("10", "20")
        ' Each case is Pz, the point choice, the typed x and the expected message. y is passed as
        ' 1, but Apply sets both point fields only when x is non-empty, so just the last case
        ' types a point.
        Dim cases = New String()() {
            New String() {"abc", "Section Centroid", "", "Pz must be a number."},
            New String() {"0", "Section Centroid", "", "Please enter at least one non-zero load component."},
            New String() {"1000", "", "", "Please choose a point of load application for the section."},
            New String() {"1000", "Input Point Directly", "x", "-x coord of load application point must be a number."}}
        For Each c In cases
            l = Apply(f, c(0), "", "", c(1), c(2), "1")
            Assert.Equal(c(3), Harness.Said.Last())
            ' A refused OK changes nothing: the window stays open, no Pz is shown, sect_loads(3)
            ' stays zero and the sigma zz series has no points.
            Assert.True(l.Visible)
            Assert.Equal("", Text(f, "Pz_value"))
            Assert.Equal(0.0, sect_loads(3))
            Assert.Equal(0, f.Chart.Series("sigzz").Points.Count)
            ' Each case is shut so the next Apply reaches the window again through the toolbox.
            Shut(l)
        Next
    End Sub

    <Fact>
    Public Sub Each_load_application_counts_the_shape_points_once()
        Dim f = Rect("10", "20")
        Apply(f, "1000", "", "", "Section Centroid")
        Apply(f, "", "10000", "", "Section Centroid")
        ' One shape: its count must equal all the points made, not the sum over both applications.
        Assert.Equal(CDbl(point_index), sect_stress_points(1))
    End Sub

    <Fact>
    Public Sub A_uniform_stress_after_bending_marks_its_extremes_on_the_new_points()
        Dim f = Rect("10", "20")
        Apply(f, "", "10000", "", "Section Centroid")
        ' A thinner section has fewer points than the last minimum's index.
        f = Rect("1", "20")
        Apply(f, "1000", "", "", "Section Centroid")
        Assert.Empty(Harness.Said)
        ' The minimum is found again on the new points, so its index lies within them, and its
        ' label is the uniform Pz/A = 1000/20 = 50 MPa.
        Assert.InRange(sigzz_min_index, 0, point_index - 1)
        Assert.Equal("5.000e+1", f.Chart.Series("sigzz").Points(sigzz_min_index).Label)
    End Sub

    <Fact>
    Public Sub A_contour_posts_marks_its_extremes_and_clears()
        Dim f = Bent()
        Dim sz = f.Chart.Series("sigzz"), ez = f.Chart.Series("epszz")
        ' OK posts sigma zz with its extremes marked: 5 + 15 and 5 - 15.
        Assert.Equal(point_index, sz.Points.Count)
        Assert.Equal("Sigma zz Stresses (MPa)", f.Plot_Label.Text)
        Assert.Equal("2.000e+1", sz.Points(sigzz_max_index).Label)
        Assert.Equal("-1.000e+1", sz.Points(sigzz_min_index).Label)
        ' Max_Min toggles the extreme marks: the first click takes the label off the maximum, and
        ' the second puts the mark back with marker size 12.
        f.Max_Min.PerformClick()
        Assert.Null(sz.Points(sigzz_max_index).Label)
        f.Max_Min.PerformClick()
        Assert.Equal(12, sz.Points(sigzz_max_index).MarkerSize)
        ' Strain: 20 MPa / 200 GPa = 100 microstrain; it replaces the stress points.
        f.Epsilon_zz.PerformClick()
        Assert.Equal(0, sz.Points.Count)
        Assert.Equal(point_index, ez.Points.Count)
        Assert.Equal("Epsilon zz (microstrain)", f.Plot_Label.Text)
        Assert.Equal("1.000e+2", ez.Points(epszz_max_index).Label)
        ' Clearing empties the strain series and hides the plot label.
        f.clear_contours.PerformClick()
        Assert.Equal(0, ez.Points.Count)
        Assert.False(f.Plot_Label.Visible)
        ' Sigma xz and sigma yz give the same message, and range_toggle with no plot posted
        ' refuses; Said holds the three messages in that order.
        f.Sigma_xz.PerformClick()
        f.Sigma_yz.PerformClick()
        f.range_toggle.PerformClick()
        Assert.Equal(New String() {"Coming soon, please visit www.sectiontools.example for details.", "Coming soon, please visit www.sectiontools.example for details.", "Please post a stress or strain plot first."}, Harness.Said.ToArray())
    End Sub

    <Fact>
    Public Sub Range_shows_the_nine_bands_and_inverts_the_colours()
        Dim f = Bent()
        ' Bands of (20 - -10)/9 = 3.333 MPa from -10 up to 20.
        Assert.Equal("-1.000e+1", f.Range.Controls("range10").Text)
        ' The labels run from range10 at the minimum up to range1 at the maximum, so range5 is
        ' five bands above the minimum: -10 + 5 * 3.333 = 6.667.
        Assert.Equal("6.667e+0", f.Range.Controls("range5").Text)
        Assert.Equal("2.000e+1", f.Range.Controls("range1").Text)
        f.range_toggle.PerformClick()
        Dim rt = MAD_Propz.My.MyProject.Forms.Range_Toggles
        rt.Show_Hide_Rang.PerformClick()
        Assert.False(f.Range.Visible)
        rt.Show_Hide_Rang.PerformClick()
        Assert.True(f.Range.Visible)
        Dim low = f.Chart.Series("sigzz").Points(sigzz_min_index).MarkerColor.ToArgb()
        ' sigzz_red_to_blue is program-wide state, so it is restored in Finally and the window
        ' closed, and a later test does not see the inversion.
        Dim before = sigzz_red_to_blue
        Try
            rt.Invert_Red_Blu.PerformClick()
            ' After inverting, the minimum point is #3366FF when the flag was set before and
            ' #FF0000 when it was not, and either way its colour differs from before.
            Assert.Equal(ColorTranslator.FromHtml(If(before, "#3366FF", "#FF0000")).ToArgb(), f.Chart.Series("sigzz").Points(sigzz_min_index).MarkerColor.ToArgb())
            Assert.NotEqual(low, f.Chart.Series("sigzz").Points(sigzz_min_index).MarkerColor.ToArgb())
        Finally
            sigzz_red_to_blue = before
            rt.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Threshold_shows_only_the_band_asked_for()
        Dim f = Bent()
        Dim kind = thresholdtype
        Try
            f.Threshold_Button.PerformClick()
            Dim t = MAD_Propz.My.MyProject.Forms.Threshold
            ' Lower bound 0, no upper bound, inside: points with sigma above 0 keep a marker and
            ' the others get marker size 0.
            t.lwr_thresh_sigzz.Text = "0" : t.upr_thresh_sigzz.Text = "None" : t.threshold_type.Text = "inside"
            t.threshold_ok.PerformClick()
            Harness.Pump()
            ' sigma = 5 + 1.5*(y - 10) is above 0 for y above 6.667.
            Dim sz = f.Chart.Series("sigzz")
            For k = 0 To point_index - 1
                ' The extreme points are skipped as they keep their own marks, and points with y
                ' between 6.5 and 6.8, around the boundary y = 10 - 5/1.5 = 6.667, are left
                ' unchecked.
                If k = sigzz_max_index Or k = sigzz_min_index Then Continue For
                If sigzz_ycoord(k) > 6.8 Then Assert.True(sz.Points(k).MarkerSize > 0)
                If sigzz_ycoord(k) < 6.5 Then Assert.Equal(0, sz.Points(k).MarkerSize)
            Next
        Finally
            ' The threshold limits are set back to the wide -1e15 to 1e15 range rather than saved,
            ' and the threshold type is restored from the saved value.
            thresh_min_sigzz = -1.0E+15 : thresh_max_sigzz = 1.0E+15
            thresholdtype = kind
        End Try
    End Sub

    <Fact>
    Public Sub Load_shift_moves_the_loads_to_another_point()
        Dim f = Rect("10", "20")
        Apply(f, "1000", "", "", "Section Centroid")
        f.Load_Shift.PerformClick()
        Dim ls = MAD_Propz.My.MyProject.Forms.Load__Shift
        ls.Load_Application_Point.Text = "Input Point Directly"
        ls.load_shift_x.Text = "7" : ls.load_shift_y.Text = "12"
        ls.ok.PerformClick()
        ' Pz = 1000 moved 2 up and 2 right of the centroid (5, 10).
        Assert.Equal("1.000e+3", ls.Pz_.Text)
        Assert.Equal("-2.000e+3", ls.Mx_.Text)
        Assert.Equal("2.000e+3", ls.My_.Text)
        Assert.Equal("0.000e+0", ls.Mz_.Text)
        ls.cancel.PerformClick()
    End Sub

    <Fact>
    Public Sub Units_convert_the_section_loads_and_stresses_and_back()
        Dim f = Bent()
        Try
            f.Units_.PerformClick()
            ' 200 mm^2 = 0.31 in^2; 1000 N = 224.8 lb; 10000 N-mm = 88.51 in-lb; 20 MPa = 2.901 ksi.
            Assert.Equal("3.100e-1", Text(f, "Area_value"))
            Assert.Equal("2.248e+2", Text(f, "Pz_value"))
            Assert.Equal("8.851e+1", Text(f, "Mx_value"))
            Assert.Equal("2.901e+0", Text(f, "sigzz_max_value"))
            Assert.Equal("Sigma zz Stresses (ksi)", f.Plot_Label.Text)
            ' Every stored point is converted, the first one too: -10 MPa = -1.450 ksi at (0, 0).
            Assert.Equal(-10 * 0.145037743897262, sigzz(0), 9)
            f.Units_.PerformClick()
            Assert.Equal("2.000e+2", Text(f, "Area_value"))
            Assert.Equal("1.000e+3", Text(f, "Pz_value"))
            Assert.Equal("2.000e+1", Text(f, "sigzz_max_value"))
            ' Converting back gives -10 to 9 decimal places, so the round trip does not drift.
            Assert.Equal(-10.0, sigzz(0), 9)
        Finally
            ' units_toggle is program-wide, so if an assertion stops the test in english units,
            ' one more click returns to metric for later tests.
            If units_toggle <> "metric" Then f.Units_.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub Units_with_the_coord_system_hidden_convert_and_back()
        Dim f = Rect("10", "20")
        Dim was = coord_sys_toggle
        Try
            ' The coordinate system is hidden first, because the test is about converting with it
            ' hidden; its state is restored in Finally.
            If coord_sys_toggle Then f.Coord_sys.PerformClick()
            f.Units_.PerformClick()
            ' 200 mm^2 = 0.31 in^2; 200 GPa = 29.01 Msi.
            Assert.Equal("3.100e-1", Text(f, "Area_value"))
            Assert.Equal("2.901e+1", Text(f, "Eavg_value"))
            f.Units_.PerformClick()
            Assert.Equal("2.000e+2", Text(f, "Area_value"))
        Finally
            If units_toggle <> "metric" Then f.Units_.PerformClick()
            If coord_sys_toggle <> was Then f.Coord_sys.PerformClick()
        End Try
    End Sub

End Class
