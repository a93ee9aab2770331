Imports System.IO

''' <summary>Modify, right-click menu, delete, export and import of shapes, through the program's forms.</summary>
Public Class ShapeManagementTests

    ''' <summary>The main form as it stands (Harness.Main would close the other windows and clear the queues).</summary>
    Private Shared ReadOnly Property Main As MAD_Propz.MAD_Propz
        Get
            ' Read on each use rather than cached, so a test sees the form instance that is
            ' current after the program or the harness replaces it.
            Return MAD_Propz.My.MyProject.Forms.MAD_Propz
        End Get
    End Property

    Private Shared Function Prop(ByVal name As String) As String
        ' The readouts are looked up by control name in the Propz_Row_2 container; a name not
        ' found there gives Nothing, and reading its Text then throws.
        Return Main.Propz_Row_2.Controls(name).Text
    End Function

    ''' <summary>The section readouts named, in order.</summary>
    Private Shared Function Props(ByVal ParamArray names() As String) As String()
        ' Keeps the order of the names given, so a test can compare the result to an array of
        ' expected texts position by position.
        Return names.Select(Function(n) Prop(n)).ToArray()
    End Function

    ''' <summary>Picks the first material on a shape form, clicks its OK and closes the form.</summary>
    Private Shared Sub Submit(ByVal form As Form)
        ' All three material boxes are given their first entry before OK is pressed, so the shape
        ' form has a modulus, shear modulus and Poisson value to submit.
        For Each box In {"modulus", "shear_modulus", "nu"}
            ' The search is recursive through nested containers, and indexing the first match
            ' throws if the form has no box of that name.
            CType(form.Controls.Find(box, True)(0), ComboBox).SelectedIndex = 0
        Next
        Harness.Pump()
        CType(form.Controls.Find("ok", True)(0), Button).PerformClick()
        Harness.CloseOthers()
    End Sub

    ''' <summary>A rectangle of the first material through its form: corner (x, y), d1 along x, d2 along y.</summary>
    Private Shared Sub AddRect(ByVal name As String, ByVal x As String, ByVal y As String, ByVal d1 As String, ByVal d2 As String)
        ' The sixth argument is the colour; the export and import test later expects "black" back
        ' in shape_colors.
        Harness.AddRect(name, x, y, d1, d2, "black")
        Harness.CloseOthers()
    End Sub

    ''' <summary>The Modify dialog opened by its main-form button, on the named tab.</summary>
    Private Shared Function ModifyOn(ByVal tab As String) As MAD_Propz.Modify_Shapes
        Main.Modify_Shapes_Button.PerformClick()
        Dim m = MAD_Propz.My.MyProject.Forms.Modify_Shapes
        ' The tab is chosen by its page name, so each test lands on the page whose list and OK
        ' button it then drives.
        m.Modify_Tab.SelectedTab = m.Modify_Tab.TabPages(tab)
        Return m
    End Function

    <Fact>
    Public Sub Modify_translates_one_shape_and_its_centroid_follows()
        Harness.Fresh()
        AddRect("R1", "0", "0", "10", "20")
        ' With its corner at the origin and width 10 along x, R1's centroid starts at x = 5.
        Assert.Equal("5.000e+0", Prop("xbar_value"))
        Dim m = ModifyOn("Translate_Tab")
        m.Translate_Shape_List.Text = "R1" : m.translate_x.Text = "5" : m.translate_y.Text = "0"
        m.OK.PerformClick()
        ' Moving by 5 along x takes xbar from 5 to 10 and leaves ybar at 10. Ix about the centroid
        ' stays 10 * 20^3 / 12 = 6667.
        Assert.Equal({"1.000e+1", "1.000e+1", "6.667e+3"}, Props("xbar_value", "ybar_value", "Ixavg_value"))
        Assert.Empty(Harness.Said)
    End Sub

    <Fact>
    Public Sub Modify_rotates_one_shape_90_degrees_and_swaps_Ix_and_Iy()
        Harness.Fresh()
        AddRect("R1", "0", "0", "10", "20")
        Dim m = ModifyOn("Rotate_Tab")
        m.Rotate_Shape_List.Text = "R1" : m.rotate_x.Text = "0" : m.rotate_y.Text = "0"
        m.rotate_theta.Text = "90" : m.rotate_orient.SelectedItem = "counter clockwise"
        m.rotate_ok.PerformClick()
        ' A quarter turn swaps the axes' inertias: Ix becomes 20 * 10^3 / 12 = 1667 and Iy becomes
        ' 10 * 20^3 / 12 = 6667.
        Assert.Equal({"1.667e+3", "6.667e+3"}, Props("Ixavg_value", "Iyavg_value"))
        ' The corner stays at the origin and the rectangle now lies over x from -20 to 0.
        Assert.Equal({"-1.000e+1", "5.000e+0"}, Props("xbar_value", "ybar_value"))
        Assert.Empty(Harness.Said)
    End Sub

    <Fact>
    Public Sub Modify_flips_an_angle_and_the_sign_of_Ixy_changes()
        Harness.Fresh()
        Main.Angle_Shape.PerformClick()
        Dim a = MAD_Propz.My.MyProject.Forms.Angle__Shape
        a.shape_name.Text = "L1" : a.color_list.Text = "blue"
        a.shape_x1.Text = "0" : a.shape_y1.Text = "0"
        a.shape_t1.Text = "1" : a.shape_t2.Text = "1" : a.shape_L1.Text = "10" : a.shape_L2.Text = "10"
        a.shape_r1.Text = "No Radius" : a.shape_r2.SelectedItem = "No Radius"
        a.theta_global.Text = "0" : a.theta.Text = "90"
        Submit(a)
        ' The angle's product of inertia is read before the flip so that the flipped value can be
        ' checked as its exact negative.
        Dim before = CDbl(Prop("Ixyavg_value"))
        Assert.NotEqual(0.0, before)
        Dim m = ModifyOn("Flip_Tab")
        m.Flip_Shape_List.Text = "L1" : m.flip_x.Text = "0" : m.flip_y.Text = "0" : m.flip_plane.SelectedItem = "Vertical"
        m.flip_ok.PerformClick()
        Assert.Equal(-before, CDbl(Prop("Ixyavg_value")))
        Assert.Empty(Harness.Said)
    End Sub

    <Fact>
    Public Sub Modify_copies_a_shape_and_the_area_doubles()
        Harness.Fresh()
        AddRect("R1", "0", "0", "10", "20")
        Dim m = ModifyOn("Copy_Tab")
        m.Copy_Shape_List.Text = "R1" : m.copy_x.Text = "20" : m.copy_y.Text = "0" : m.copy_name.Text = "R2"
        m.copy_ok.PerformClick()
        ' The copy lies 20 further along x, so the two centroids at 5 and 25 average to xbar = 15,
        ' and the area doubles to 2 * 200 = 400.
        Assert.Equal({"4.000e+2", "1.500e+1"}, Props("Area_value", "xbar_value"))
        Assert.Equal(2, MAD_Propz.Global_Variables.num_shapes)
        ' The copy's name must also reach the other tabs' shape lists, checked here on the
        ' Translate list.
        Assert.Contains("R2", m.Translate_Shape_List.Items.Cast(Of Object)().Select(Function(o) CStr(o)))
        Assert.Empty(Harness.Said)
    End Sub

    <Fact>
    Public Sub Modify_edit_reopens_the_rectangle_form_filled_and_OK_replaces_the_shape()
        Harness.Fresh()
        AddRect("R1", "0", "0", "10", "20")
        Dim m = ModifyOn("Edit_Tab")
        m.edit_shape_list.Text = "R1"
        m.edit_ok.PerformClick()
        Dim r = MAD_Propz.My.MyProject.Forms.Rectangular_Section
        Assert.True(r.Visible)
        Assert.Equal("R1", r.shape_name.Text)
        Assert.Equal("10", r.d1.Text)
        Assert.Equal("20", r.d2.Text)
        r.d1.Text = "20"
        ' OK on the edited form replaces R1 in place; it does not add a second shape.
        r.ok.PerformClick()
        ' The edit is done: the hidden Modify dialog is closed and no longer counts as an open window.
        Assert.True(m.IsDisposed)
        Harness.CloseOthers()
        Assert.Equal(1, MAD_Propz.Global_Variables.num_shapes)
        ' The edit widened R1 to 20 x 20, so the area is 400 with still one shape.
        Assert.Equal("4.000e+2", Prop("Area_value"))
        Assert.Empty(Harness.Said)
    End Sub

    <Fact>
    Public Sub Modify_edit_refused_for_another_shapes_name_or_an_overlap_keeps_the_shape()
        Harness.Fresh()
        AddRect("R1", "0", "0", "10", "20")
        AddRect("R2", "20", "0", "10", "20")
        Dim m = ModifyOn("Edit_Tab")
        m.edit_shape_list.Text = "R1"
        m.edit_ok.PerformClick()
        Dim r = MAD_Propz.My.MyProject.Forms.Rectangular_Section
        r.shape_name.Text = "R2"
        r.ok.PerformClick()
        Assert.Equal({"Please choose a unique name for this shape."}, Harness.Said)
        ' Shape names are kept from index 1 up, so slot 0 is skipped and num_shapes names are
        ' taken. They are sorted so that the check does not depend on where the edit left R1 in
        ' the array.
        Assert.Equal({"R1", "R2"}, MAD_Propz.Global_Variables.shape_names.Skip(1).Take(MAD_Propz.Global_Variables.num_shapes).OrderBy(Function(n) n))
        ' Moved onto R2, the edit is refused; cancelling then leaves R1 where it was.
        r.shape_name.Text = "R1" : r.shape_x1.Text = "15"
        ' Moved to x = 15, R1 would span 15..25 and overlap R2 at 20..30.
        r.ok.PerformClick()
        Assert.Equal("Intersection detected with shape 'R2'. Please re-enter shape geometry.", Harness.Said.Last())
        r.cancel.PerformClick()
        Harness.Pump()
        Assert.Equal({"R1", "R2"}, MAD_Propz.Global_Variables.shape_names.Skip(1).Take(MAD_Propz.Global_Variables.num_shapes).OrderBy(Function(n) n))
        Assert.Equal({"4.000e+2", "1.500e+1"}, Props("Area_value", "xbar_value"))
        ' R1's outline on the chart still starts at x = 0, so the refused edits did not move it.
        Assert.Equal(0.0, Main.Chart.Series("R1").Points.Min(Function(p) p.XValue))
    End Sub

    <Fact>
    Public Sub Modify_all_shapes_translate_rotate_and_flip_together()
        Harness.Fresh()
        AddRect("R1", "0", "0", "10", "20")
        AddRect("R2", "10", "0", "10", "20")
        Dim m = ModifyOn("Translate_Tab")
        m.Translate_Shape_List.Text = "Translate all shapes" : m.translate_x.Text = "0" : m.translate_y.Text = "5"
        m.OK.PerformClick()
        ' The two rectangles form a 20 x 20 square over x 0..20. Raised by 5, its centroid goes
        ' from (10, 10) to (10, 15).
        Assert.Equal({"1.000e+1", "1.500e+1"}, Props("xbar_value", "ybar_value"))
        m.Modify_Tab.SelectedTab = m.Modify_Tab.TabPages("Rotate_Tab")
        m.Rotate_Shape_List.Text = "Rotate all shapes" : m.rotate_x.Text = "0" : m.rotate_y.Text = "0"
        m.rotate_theta.Text = "90" : m.rotate_orient.SelectedItem = "clockwise"
        m.rotate_ok.PerformClick()
        ' Clockwise about the origin (x, y) goes to (y, -x): the 20 x 20 square now spans x 5..25, y -20..0.
        Assert.Equal({"1.500e+1", "-1.000e+1"}, Props("xbar_value", "ybar_value"))
        m.Modify_Tab.SelectedTab = m.Modify_Tab.TabPages("Flip_Tab")
        m.Flip_Shape_List.Text = "Flip all shapes" : m.flip_x.Text = "0" : m.flip_y.Text = "0" : m.flip_plane.SelectedItem = "Horizontal"
        m.flip_ok.PerformClick()
        ' A horizontal flip about y = 0 takes y -20..0 to 0..20, so ybar is 10.
        Assert.Equal("1.000e+1", Prop("ybar_value"))
        ' 20^4 / 12 about the square's own centroid.
        Assert.Equal("1.333e+4", Prop("Ixavg_value"))
        Assert.Empty(Harness.Said)
    End Sub

    <Fact>
    Public Sub Modify_copy_of_a_fillet_moves_its_second_point_too()
        Harness.Fresh()
        Main.Fillet_Shape.PerformClick()
        Dim fl = MAD_Propz.My.MyProject.Forms.Fillet__Shape
        fl.shape_name.Text = "F1" : fl.color_list.Text = "red"
        fl.shape_x1.Text = "0" : fl.shape_y1.Text = "0" : fl.shape_x2.Text = "10" : fl.shape_y2.Text = "0" : fl.theta.Text = "90"
        Submit(fl)
        Assert.Equal(1, MAD_Propz.Global_Variables.num_shapes)
        Dim m = ModifyOn("Copy_Tab")
        m.Copy_Shape_List.Text = "F1" : m.copy_x.Text = "0" : m.copy_y.Text = "30" : m.copy_name.Text = "F2"
        m.copy_ok.PerformClick()
        ' The copy leaves other windows open; they are closed before the Modify dialog is reopened
        ' for the edit.
        Harness.CloseOthers()
        ' Editing the copy shows where it is: both of its points 30 above the original's.
        m = ModifyOn("Edit_Tab")
        m.edit_shape_list.Text = "F2"
        m.edit_ok.PerformClick()
        fl = MAD_Propz.My.MyProject.Forms.Fillet__Shape
        Dim shown = {fl.shape_x1.Text, fl.shape_y1.Text, fl.shape_x2.Text, fl.shape_y2.Text}
        ' Cancelling the edit brings the Modify dialog back; the user closes it.
        fl.cancel.PerformClick()
        ' The Modify dialog must be visible again before its own cancel is pressed.
        Assert.True(m.Visible)
        m.cancel.PerformClick()
        Assert.Equal({"0", "30", "10", "30"}, shown)
        Assert.Empty(Harness.Said)
    End Sub

    <Fact>
    Public Sub Right_click_menu_deletes_the_shape_under_the_pointer_and_not_the_axes()
        Harness.Fresh()
        AddRect("R1", "0", "0", "10", "20")
        AddRect("R2", "10", "0", "10", "20")
        ' The axis arrows are not a shape: no menu on them.
        Dim axis = Main.Chart.Series("coord_sys").Points(4)
        ' A right click on a point of the coord_sys series is the same mouse path as on a shape,
        ' so the menu's absence proves that axis points are excluded.
        Harness.ChartMouse("OnMouseUp", axis.XValue, axis.YValues(0), MouseButtons.Right)
        Harness.Pump()
        Assert.False(Main.RightClickMenu.Visible)
        ' (20, 20) is the top right corner of R2, which spans x 10..20, and lies on no point of
        ' R1.
        Harness.ChartMouse("OnMouseUp", 20, 20, MouseButtons.Right)
        Harness.Pump()
        Assert.True(Main.RightClickMenu.Visible)
        Assert.Equal("Shape 'R2'", Main.RightClickMenu.Items(0).Text)
        ' The answer is queued before Delete is clicked, so the delete confirmation gets Yes and
        ' goes ahead.
        Harness.Answers.Enqueue(DialogResult.Yes)
        Main.RightClickMenu.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Delete").PerformClick()
        Main.RightClickMenu.Close()
        Assert.Equal({"Are you sure you wish to delete shape 'R2' from the section?"}, Harness.Said)
        Assert.Equal(1, MAD_Propz.Global_Variables.num_shapes)
        Assert.Null(Main.Chart.Series.FindByName("R2"))
        ' Only R1 is left: area 200, centroid at x = 5.
        Assert.Equal({"2.000e+2", "5.000e+0"}, Props("Area_value", "xbar_value"))
    End Sub

    <Fact>
    Public Sub Right_click_menu_opens_Modify_on_the_chosen_tab_with_the_shape()
        Harness.Fresh()
        AddRect("R1", "0", "0", "10", "20")
        ' (10, 20) is R1's top right corner, a point of its outline.
        Harness.ChartMouse("OnMouseUp", 10, 20, MouseButtons.Right)
        Harness.Pump()
        Main.RightClickMenu.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Rotate").PerformClick()
        Main.RightClickMenu.Close()
        Dim m = MAD_Propz.My.MyProject.Forms.Modify_Shapes
        Assert.True(m.Visible)
        Assert.Equal("Rotate_Tab", m.Modify_Tab.SelectedTab.Name)
        Assert.Equal("R1", m.Rotate_Shape_List.Text)
    End Sub

    <Fact>
    Public Sub Delete_form_deletes_one_shape_then_the_rest()
        Harness.Fresh()
        AddRect("R1", "0", "0", "10", "20")
        AddRect("R2", "10", "0", "10", "20")
        Main.Delete_Shapes_Button.PerformClick()
        Dim d = MAD_Propz.My.MyProject.Forms.Delete_Shapes
        d.Shape_List.Text = "R1"
        Harness.Answers.Enqueue(DialogResult.Yes)
        d.ok.PerformClick()
        Assert.Equal(1, MAD_Propz.Global_Variables.num_shapes)
        Assert.Null(Main.Chart.Series.FindByName("R1"))
        ' With R1 gone, R2 alone spans x 10..20, so xbar is 15.
        Assert.Equal("1.500e+1", Prop("xbar_value"))
        ' After a delete the list is rebuilt with the remaining shape names followed by the two
        ' fixed choices.
        Assert.Equal({"R2", "Choose shape from chart", "DELETE ALL SHAPES"}, d.Shape_List.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray())
        d.Shape_List.Text = "DELETE ALL SHAPES"
        Harness.Answers.Enqueue(DialogResult.Yes)
        d.ok.PerformClick()
        Assert.Equal(0, MAD_Propz.Global_Variables.num_shapes)
        Assert.Null(Main.Chart.Series.FindByName("R2"))
        ' With no shapes left the readouts are blank rather than zero.
        Assert.Equal("", Prop("Area_value"))
        Assert.False(d.Visible)
        Assert.True(Main.Enabled)
    End Sub

    <Fact>
    Public Sub Delete_all_with_the_centroid_marker_off_then_a_new_section_shows_it_again()
        Harness.Fresh()
        AddRect("R1", "0", "0", "10", "20")
        Assert.NotNull(Main.Chart.Series.FindByName("centroid"))
        Main.Centroid.PerformClick()
        ' Turning the section centroid off removes the "centroid" series from the chart; it is not
        ' just hidden.
        MAD_Propz.My.MyProject.Forms.Centroid_Toggles.Section_Centroid_Toggle.PerformClick()
        Harness.CloseOthers()
        Assert.Null(Main.Chart.Series.FindByName("centroid"))
        Main.Delete_Shapes_Button.PerformClick()
        Dim d = MAD_Propz.My.MyProject.Forms.Delete_Shapes
        d.Shape_List.Text = "DELETE ALL SHAPES"
        Harness.Answers.Enqueue(DialogResult.Yes)
        d.ok.PerformClick()
        Assert.Equal(0, MAD_Propz.Global_Variables.num_shapes)
        Assert.Null(Main.Chart.Series.FindByName("R1"))
        ' The first shape of a new section turns both centroid overlays on; the second redraws them.
        AddRect("R2", "0", "0", "10", "20")
        AddRect("R3", "10", "0", "10", "20")
        ' R2 over x 0..10 and R3 over 10..20 put the section centroid at x = 10.
        Assert.Equal(10.0, Main.Chart.Series.FindByName("centroid").Points(0).XValue, 6)
        Assert.Equal(4, Main.Chart.Series.FindByName("centroids").Points.Count)
        ' Only the delete-all confirmation was shown; toggling the marker and adding the shapes
        ' produced no messages.
        Assert.Equal({"Are you sure you wish to delete the entire section?"}, Harness.Said)
    End Sub

    ''' <summary>Exports every shape through the Export form to a new folder, and returns the folder.</summary>
    Private Shared Function ExportAll() As String
        ' A new GUID in the folder name keeps each run's export apart from earlier ones and from
        ' other tests.
        Dim dir = Path.Combine(Path.GetTempPath(), "shape-export-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Main.Export.PerformClick()
        Dim x = MAD_Propz.My.MyProject.Forms.Export_Shapes
        x.Shape_List.Text = "EXPORT ALL SHAPES"
        ' The folder is queued before OK so the export's folder request gets it as the reply.
        Harness.Replies.Enqueue(dir)
        x.ok.PerformClick()
        x.Close()
        Return dir
    End Function

    ''' <summary>Imports one .shp file through the main form's Import button.</summary>
    Private Shared Sub Import(ByVal file As String)
        Harness.Replies.Enqueue(file)
        Main.Import.PerformClick()
    End Sub

    <Fact>
    Public Sub Export_then_import_brings_back_the_same_shape()
        Harness.Fresh()
        AddRect("R1", "0", "0", "10", "20")
        ' The mean modulus is kept so that the material can be checked after the round trip, since
        ' the import has no material picks of its own here.
        Dim e0 = Prop("Eavg_value")
        Dim dir = ExportAll()
        Assert.True(File.Exists(Path.Combine(dir, "R1.shp")))
        ' The shape is imported into a new section, so the readouts afterwards come from the
        ' import alone.
        Harness.Fresh()
        Import(Path.Combine(dir, "R1.shp"))
        Dim r = MAD_Propz.My.MyProject.Forms.Rectangular_Section
        Assert.True(r.Visible)
        Assert.Equal("R1", r.shape_name.Text)
        ' Import fills the rectangle form but adds nothing until its OK is pressed.
        r.ok.PerformClick()
        Harness.CloseOthers()
        ' The folder is removed before the checks that follow, so a failure among them still
        ' leaves no folder behind.
        Directory.Delete(dir, True)
        Assert.Equal("R1", MAD_Propz.Global_Variables.shape_names(1))
        Assert.Equal("black", MAD_Propz.Global_Variables.shape_colors(1))
        Assert.Equal({"2.000e+2", "6.667e+3"}, Props("Area_value", "Ixavg_value"))
        Assert.Equal(e0, Prop("Eavg_value"))
        Assert.Empty(Harness.Said)
    End Sub

    <Fact>
    Public Sub Import_of_a_shape_file_cut_short_reports_a_bad_format()
        Harness.Fresh()
        AddRect("R1", "0", "0", "10", "20")
        Dim dir = ExportAll()
        Dim file = Path.Combine(dir, "R1.shp")
        ' Only the first five lines are kept, which cuts the shape definition short.
        IO.File.WriteAllLines(file, IO.File.ReadAllLines(file).Take(5))
        Harness.Fresh()
        Import(file)
        Directory.Delete(dir, True)
        ' Single also proves that exactly one message was shown for the bad file.
        Assert.StartsWith("Format of line number", Harness.Said.Single())
        Assert.Equal(0, MAD_Propz.Global_Variables.num_shapes)
    End Sub

    <Fact>
    Public Sub Import_in_other_units_converts_a_rectangle_and_a_polygon()
        Harness.Fresh()
        ' units_toggle is shared program state, so it is saved here and restored in Finally for
        ' the tests that run afterwards.
        Dim units = MAD_Propz.Global_Variables.units_toggle
        Try
            AddRect("R1", "0", "0", "10", "20")
            Main.Polygon_Shape.PerformClick()
            Dim p = MAD_Propz.My.MyProject.Forms.Polygon__Shape
            p.shape_name.Text = "P1" : p.color_list.Text = "green"
            ' The five points close the polygon back on its first point: a 10 x 10 square over x
            ' 20..30, area 100, giving 200 + 100 = 300 in all.
            Dim pts = {20, 0, 30, 0, 30, 10, 20, 10, 20, 0}
            For i = 0 To 4
                ' Coordinates go in columns 1 and 2; column 0 is left for the form to fill.
                p.points_table.Rows(i).Cells(1).Value = CStr(pts(2 * i))
                p.points_table.Rows(i).Cells(2).Value = CStr(pts(2 * i + 1))
            Next
            Submit(p)
            Assert.Equal("3.000e+2", Prop("Area_value"))
            Dim dir = ExportAll()
            Harness.Fresh()
            Main.Units_.PerformClick()
            ' One click of Units_ switches the unit system, so the two imports below are read in
            ' the other units.
            Assert.NotEqual(units, MAD_Propz.Global_Variables.units_toggle)
            Import(Path.Combine(dir, "R1.shp"))
            MAD_Propz.My.MyProject.Forms.Rectangular_Section.ok.PerformClick()
            Harness.CloseOthers()
            Import(Path.Combine(dir, "P1.shp"))
            MAD_Propz.My.MyProject.Forms.Polygon__Shape.ok.PerformClick()
            Harness.CloseOthers()
            Directory.Delete(dir, True)
            Assert.Equal(2, MAD_Propz.Global_Variables.num_shapes)
            ' 300 mm^2 is 300 / 25.4^2 in^2.
            Assert.Equal("4.650e-1", Prop("Area_value"))
            Assert.Empty(Harness.Said)
        Finally
            Harness.Fresh()
            ' The toggle is clicked only if the units differ, because a second click would flip
            ' them back again.
            If MAD_Propz.Global_Variables.units_toggle <> units Then Main.Units_.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub A_chart_point_picked_or_cancelled_hands_control_back_to_the_shape_form_alone()
        Harness.Fresh()
        AddRect("R1", "0", "0", "10", "20")
        Main.Rect_Shape.PerformClick()
        Dim r = MAD_Propz.My.MyProject.Forms.Rectangular_Section
        ' Choosing the first entry of the x box starts a pick on the chart, during which the main
        ' form stays enabled.
        r.shape_x1.SelectedIndex = 0
        Assert.True(Main.Enabled)
        Harness.ChartMouse("OnMouseUp", 10, 20, MouseButtons.Left)
        Harness.Pump()
        ' The left click at R1's corner (10, 20) fills both coordinate boxes of the shape form.
        Assert.Equal("10", r.shape_x1.Text)
        Assert.Equal("20", r.shape_y1.Text)
        Assert.True(r.Enabled)
        Assert.False(Main.Enabled, "main form enabled after the pick")
        ' Setting -1 first makes the following 0 a real change of index, which starts a second
        ' pick; setting 0 again alone would not.
        r.shape_x1.SelectedIndex = -1
        r.shape_x1.SelectedIndex = 0
        Assert.True(Main.Enabled)
        Main.Point_Picking_Cancel.PerformClick()
        ' The cancelled pick clears the x box, and control goes back to the shape form as it did
        ' after the pick.
        Assert.Equal("", r.shape_x1.Text)
        Assert.True(r.Enabled)
        Assert.False(Main.Enabled, "main form enabled after the cancel")
    End Sub

End Class
