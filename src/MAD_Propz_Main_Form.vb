' Builds the main window when it first loads. It checks that the primary screen is large enough,
' fills the built-in material and laminate tables, wires a right-click menu, creates the chart
' series and hides every panel not needed at start. It then creates the caption, value and unit
' labels for section properties, loads, stress and strain, twist and the color range, and places
' each in a fixed table cell so the tables for one quantity line up cell for cell. Value labels
' are left blank for other routines to fill, and most captions and values get a hover handler. If
' the screen check fails the form closes and none of the later setup runs.
Imports System.Windows.Forms.DataVisualization

Partial Class MAD_Propz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once on the form's Load event, before the form is first drawn. The order of steps
    ''' matters: the screen test has to come before anything is built so a failing check can stop
    ''' the rest, update_coord_sys is called only after its series exists, and the labels are added
    ''' last into tables that already exist on the form.
    ''' </summary>
    Private Sub MAD_Propz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'set default values to panels
        Large_Panel.Height = 835
        ' The panel is sized before the screen test. Its width of 1130 is the same number the
        ' width test below uses, so any screen that passes is wider than this panel.
        Large_Panel.Width = 1130

        ' Only the primary screen's full bounds are read, not its working area and not the screen
        ' the form opens on. A large secondary monitor therefore does not change the outcome.
        Dim curr_PC_ht As Integer = Screen.PrimaryScreen.Bounds.Height
        Dim curr_PC_width As Integer = Screen.PrimaryScreen.Bounds.Width

        ' A screen passes only when its width is above 1130 and its height is above 852; a count
        ' equal to the limit fails. For example, 1280 x 800 fails on height because 800 <= 852,
        ' 1130 x 1024 fails on width, and 1280 x 1024 passes. Or evaluates both sides, which has
        ' no side effect here.
        If (curr_PC_width <= 1130) Or (curr_PC_ht <= 852) Then
            ' The size the message asks for is advice to the user; the comparison above is what
            ' decides. Closing from inside Load ends this form.
            MsgBox("The current screen resolution of " & curr_PC_width & " x " & curr_PC_ht & " is not large enough to run MADPropz." & vbNewLine _
            & vbNewLine & "Please increase resolution to at least 1200 x 900.", MsgBoxStyle.Exclamation) : Me.Close()
            ' Exit Sub is needed because Close does not return from this method. Without it the
            ' tables, menu, series and labels below would still be built for a form that is
            ' already closing, and the intro form would still be shown.
            Exit Sub
        End If

        'Define default materials
        homo_mat_array(1, 1) = "Aluminum" : homo_mat_array(1, 2) = 70 : homo_mat_array(1, 3) = 70 : homo_mat_array(1, 4) = 26 : homo_mat_array(1, 5) = 0.35
        ' Rows are indexed from 1, and row 1 (Aluminum) is on the line above. Each row holds a
        ' name in column 1 and four numbers in columns 2 to 5. In the Aluminum, Titanium and Steel
        ' rows columns 2 and 3 are equal; in rows 4 and 5 column 2 is much larger than column 3.
        homo_mat_array(2, 1) = "Titanium" : homo_mat_array(2, 2) = 113.8 : homo_mat_array(2, 3) = 113.8 : homo_mat_array(2, 4) = 44 : homo_mat_array(2, 5) = 0.3
        homo_mat_array(3, 1) = "Steel" : homo_mat_array(3, 2) = 210 : homo_mat_array(3, 3) = 210 : homo_mat_array(3, 4) = 81 : homo_mat_array(3, 5) = 0.3
        ' Row 4's name, AS4/3501-6, is repeated word for word in column 2 of all three composite
        ' rows below. The two texts show which homogeneous row each composite is built on, so
        ' renaming one without the other breaks that match.
        homo_mat_array(4, 1) = "AS4/3501-6" : homo_mat_array(4, 2) = 148 : homo_mat_array(4, 3) = 10.5 : homo_mat_array(4, 4) = 5.61 : homo_mat_array(4, 5) = 0.3
        homo_mat_array(5, 1) = "T300/5208" : homo_mat_array(5, 2) = 132 : homo_mat_array(5, 3) = 10.8 : homo_mat_array(5, 4) = 5.6 : homo_mat_array(5, 5) = 0.24
        ' num_materials records how many rows were filled, 5 here. It is set apart from the array,
        ' so a sixth material row also needs this count raised to 6, or anything that loops up to
        ' the count will not reach the new row.
        num_materials = 5
        ' Each composite row has 14 columns. Column 1 is its own name and column 2 names a
        ' homogeneous material. Columns 3 to 6 hold four numbers, 0, 45, -45 and 90 in every row
        ' here. Columns 7 to 10 hold four counts paired with columns 3 to 6 by position, and
        ' columns 11 to 14 hold four precomputed numbers.
        compo_mat_array(1, 1) = "AS4_Quasi" : compo_mat_array(1, 2) = "AS4/3501-6" : compo_mat_array(1, 3) = 0 : compo_mat_array(1, 4) = 45 : compo_mat_array(1, 5) = -45 : compo_mat_array(1, 6) = 90
        ' Counts 2, 2, 2, 2 give each of the four entries in columns 3 to 6 the same share in this
        ' row.
        compo_mat_array(1, 7) = 2 : compo_mat_array(1, 8) = 2 : compo_mat_array(1, 9) = 2 : compo_mat_array(1, 10) = 2
        ' Columns 11 and 12 are equal here (57.413). The same holds in the two rows below.
        compo_mat_array(1, 11) = 57.413 : compo_mat_array(1, 12) = 57.413 : compo_mat_array(1, 13) = 21.952 : compo_mat_array(1, 14) = 0.30769

        ' The second composite row keeps the same four numbers in columns 3 to 6. Only its counts
        ' differ.
        compo_mat_array(2, 1) = "AS4_0/90" : compo_mat_array(2, 2) = "AS4/3501-6" : compo_mat_array(2, 3) = 0 : compo_mat_array(2, 4) = 45 : compo_mat_array(2, 5) = -45 : compo_mat_array(2, 6) = 90
        ' Only columns 7 and 10 are nonzero. They pair with the 0 in column 3 and the 90 in column
        ' 6, which matches the 0/90 in this row's name; 45 and -45 get a count of 0.
        compo_mat_array(2, 7) = 2 : compo_mat_array(2, 8) = 0 : compo_mat_array(2, 9) = 0 : compo_mat_array(2, 10) = 2
        ' Columns 11 to 14 are literals in this method. Nothing here recomputes them from the
        ' counts or from row 4 of homo_mat_array, so editing a count or the base row leaves these
        ' four numbers as typed.
        compo_mat_array(2, 11) = 79.633 : compo_mat_array(2, 12) = 79.633 : compo_mat_array(2, 13) = 5.61 : compo_mat_array(2, 14) = 0.039748

        ' The third row mirrors the second: its nonzero counts fall on the other two angle
        ' columns.
        compo_mat_array(3, 1) = "AS4_45/-45" : compo_mat_array(3, 2) = "AS4/3501-6" : compo_mat_array(3, 3) = 0 : compo_mat_array(3, 4) = 45 : compo_mat_array(3, 5) = -45 : compo_mat_array(3, 6) = 90
        ' Columns 8 and 9 carry the counts here. They pair with the 45 and -45 in columns 4 and 5,
        ' which matches the row name AS4_45/-45, while columns 7 and 10 are 0.
        compo_mat_array(3, 7) = 0 : compo_mat_array(3, 8) = 2 : compo_mat_array(3, 9) = 2 : compo_mat_array(3, 10) = 0
        ' Column 13 (38.295) is the largest of the four precomputed numbers in this row, unlike
        ' the two rows above, where it is the smallest.
        compo_mat_array(3, 11) = 19.766 : compo_mat_array(3, 12) = 19.766 : compo_mat_array(3, 13) = 38.295 : compo_mat_array(3, 14) = 0.76166

        ' num_composites is kept by hand like num_materials and equals the three filled rows. A
        ' new composite row needs this count raised as well.
        num_composites = 3

        ' Intro__Form is shown with Show rather than ShowDialog, so Load does not wait for it and
        ' keeps running the setup below. On a screen that fails the test this line is never
        ' reached.
        Intro__Form.Show()
        ' The chart control group starts hidden and is left for other code to reveal.
        Chart_Control_Group.Hide()

        'construct Right Click menu
        Dim menuOne As ToolStripItem = RightClickMenu.Items.Add("Title")
        ' Items(0) is the Title entry only because it is the first item added, which holds while
        ' RightClickMenu has no items of its own from the designer. The bold font sets it apart as
        ' a heading, but it still gets the shared click handler.
        RightClickMenu.Items(0).Font = New Drawing.Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, 0)
        ' Each of the nine text entries sends its Click to the same menuChoice handler, which
        ' receives the clicked ToolStripItem as sender.
        AddHandler menuOne.Click, AddressOf menuChoice
        ' The separator gets no handler. It sits at index 1, so the action entries occupy indices
        ' 2 to 9.
        RightClickMenu.Items.Add(New ToolStripSeparator)
        ' The entries appear in the order they are added: Show Propz, Edit, Translate, Rotate,
        ' Flip, Copy, Delete and Export, at indices 2 to 9. Inserting a new entry in the middle
        ' shifts the index of every entry after it.
        Dim menuTwo As ToolStripItem = RightClickMenu.Items.Add("Show Propz")
        AddHandler menuTwo.Click, AddressOf menuChoice
        Dim menuThree As ToolStripItem = RightClickMenu.Items.Add("Edit")
        AddHandler menuThree.Click, AddressOf menuChoice
        Dim menuFour As ToolStripItem = RightClickMenu.Items.Add("Translate")
        AddHandler menuFour.Click, AddressOf menuChoice
        Dim menuFive As ToolStripItem = RightClickMenu.Items.Add("Rotate")
        AddHandler menuFive.Click, AddressOf menuChoice
        Dim menuSix As ToolStripItem = RightClickMenu.Items.Add("Flip")
        AddHandler menuSix.Click, AddressOf menuChoice
        Dim menuSeven As ToolStripItem = RightClickMenu.Items.Add("Copy")
        AddHandler menuSeven.Click, AddressOf menuChoice
        Dim menuEight As ToolStripItem = RightClickMenu.Items.Add("Delete")
        AddHandler menuEight.Click, AddressOf menuChoice
        Dim menuNine As ToolStripItem = RightClickMenu.Items.Add("Export")
        AddHandler menuNine.Click, AddressOf menuChoice

        ' All of these controls start hidden and are shown by other parts of the form as the user
        ' works. Large_Panel is hidden right after being sized, so it already has its size when it
        ' is made visible.
        cover_panel.Hide()
        ' Chart.Select gives the chart the input focus when the form opens.
        Chart.Select()
        Large_Panel.Hide()
        ' hide_range runs here, before the ten range labels are added at the end of this method.
        hide_range()
        Point_Picking_Cancel.Hide()
        Range_Toggles.Hide()

        ' The query panels, the shape properties panel and the plot label all start hidden.
        Query.Hide()
        Shape_Propz.Hide()
        Stress_Query.Hide()
        Distance_Query.Hide()
        Shape_Loading_Query.Hide()
        Region_Loading_Query.Hide()
        Plot_Label.Hide()

        ' Series are looked up by their name strings, so coord_sys, prin1, prin2, sigzz, epszz,
        ' region and temp act as fixed keys. Adding a second series with a name already in use
        ' makes Series.Add throw.
        Chart.Series.Add("coord_sys")
        Chart.Series("coord_sys").ChartType = Charting.SeriesChartType.Line
        Chart.Series("coord_sys").Color = System.Drawing.Color.Black
        Chart.Series("coord_sys").MarkerStyle = Charting.MarkerStyle.None
        Chart.Series("coord_sys").BorderWidth = 1
        ' update_coord_sys is called only after the coord_sys series exists and has its line style
        ' set.
        update_coord_sys()

        ' prin1 and prin2 share color, dash style and the absence of markers. They differ only in
        ' width, 3 against 2, which is what tells the two lines apart on screen.
        Chart.Series.Add("prin1")
        Chart.Series("prin1").ChartType = Charting.SeriesChartType.Line
        Chart.Series("prin1").Color = System.Drawing.Color.DarkGray
        Chart.Series("prin1").MarkerStyle = Charting.MarkerStyle.None
        Chart.Series("prin1").BorderDashStyle = Charting.ChartDashStyle.Dash
        Chart.Series("prin1").BorderWidth = 3

        Chart.Series.Add("prin2")
        Chart.Series("prin2").ChartType = Charting.SeriesChartType.Line
        Chart.Series("prin2").Color = System.Drawing.Color.DarkGray
        Chart.Series("prin2").MarkerStyle = Charting.MarkerStyle.None
        Chart.Series("prin2").BorderDashStyle = Charting.ChartDashStyle.Dash
        Chart.Series("prin2").BorderWidth = 2

        ' sigzz and epszz are point series with circle markers and a marker border width of 0.
        Chart.Series.Add("sigzz")
        Chart.Series("sigzz").ChartType = Charting.SeriesChartType.Point
        Chart.Series("sigzz").Color = System.Drawing.Color.Black
        Chart.Series("sigzz").MarkerStyle = Charting.MarkerStyle.Circle
        Chart.Series("sigzz").MarkerBorderWidth = 0

        Chart.Series.Add("epszz")
        Chart.Series("epszz").ChartType = Charting.SeriesChartType.Point
        Chart.Series("epszz").Color = System.Drawing.Color.Black
        Chart.Series("epszz").MarkerStyle = Charting.MarkerStyle.Circle
        Chart.Series("epszz").MarkerBorderWidth = 0


        ' region draws a thin dashed line through large diamond markers of size 11.
        Chart.Series.Add("region")
        Chart.Series("region").ChartType = Charting.SeriesChartType.Line
        Chart.Series("region").Color = System.Drawing.Color.Black
        Chart.Series("region").MarkerStyle = Charting.MarkerStyle.Diamond
        Chart.Series("region").MarkerSize = 11
        Chart.Series("region").BorderDashStyle = Charting.ChartDashStyle.Dash
        Chart.Series("region").BorderWidth = 1

        ' temp is a point series in a transparent color, so points put into it are not visible on
        ' the chart.
        Chart.Series.Add("temp")
        Chart.Series("temp").ChartType = Charting.SeriesChartType.Point
        Chart.Series("temp").Color = Color.Transparent


        ' Each variable in a Dim list declared As New gets its own new Label, so these are all
        ' separate controls. They are local variables: once added to a table below, each label is
        ' held by that table's Controls collection, and the Name set on it is what identifies it
        ' there.
        Dim Area_text, Area_value, Area_units, xbar_text, xbar_value, xbar_units, ybar_text, ybar_value, _
         ybar_units, Eavg_text, Eavg_value, Eavg_units, EA_text, EA_value, EA_units, Gavg_text, Gavg_value, _
         Gavg_units, Ixavg_text, Ixavg_value, Ixavg_units, Iyavg_text, Iyavg_value, Iyavg_units, _
         Ixyavg_text, Ixyavg_value, Ixyavg_units, EIx_text, EIx_value, EIx_units, EIy_text, EIy_value, EIy_units, _
         EIxy_text, EIxy_value, EIxy_units, EImax_text, EImax_value, EImax_units, _
         EImin_text, EImin_value, EImin_units, theta_text, theta_value, theta_units, Rgx_text, Rgx_value, _
         Rgx_units, Rgy_text, Rgy_value, Rgy_units, Sx_text, Sx_value, Sx_units, Sy_text, Sy_value, _
         Sy_units, xshr_text, xshr_value, xshr_units, yshr_text, yshr_value, yshr_units, _
         J_text, J_value, J_units, GJ_text, GJ_value, GJ_units, Cw_text, Cw_value, Cw_units, _
         GCw_text, GCw_value, GCw_units, Kx_text, Kx_value, Kx_units, Ky_text, Ky_value, Ky_units, _
         Vx_text, Vy_text, Pz_text, Mx_text, My_text, Mz_text, Vx_value, Vy_value, Pz_value, Mx_value, My_value, _
         Mz_value, Vx_units, Vy_units, Pz_units, Mx_units, My_units, Mz_units, _
         sigzz_text, sigzz_max_value, sigzz_min_value, sigzz_units, sigxz_text, sigxz_max_value, sigxz_min_value, _
         sigxz_units, sigyz_text, sigyz_max_value, sigyz_min_value, sigyz_units, _
         epszz_text, epszz_max_value, epszz_min_value, epszz_units, twist_text, twist_value, twist_units_label, _
         range_1_text, range_2_text, range_3_text, range_4_text, range_5_text, range_6_text, range_7_text, range_8_text, _
         range_9_text, range_10_text As New Label

        ' The nine range panels get a fixed color scale, running from red on panel 9 through
        ' oranges and yellows and a pale green to blue on panel 1. ColorTranslator.FromHtml parses
        ' each "#RRGGBB" string into a Color.
        range_panel_9.BackColor = System.Drawing.ColorTranslator.FromHtml("#FF0000")
        range_panel_8.BackColor = System.Drawing.ColorTranslator.FromHtml("#FF6600")
        range_panel_7.BackColor = System.Drawing.ColorTranslator.FromHtml("#FF9900")
        range_panel_6.BackColor = System.Drawing.ColorTranslator.FromHtml("#FFCC00")
        range_panel_5.BackColor = System.Drawing.ColorTranslator.FromHtml("#FFCC99")
        range_panel_4.BackColor = System.Drawing.ColorTranslator.FromHtml("#FFFFCC")
        range_panel_3.BackColor = System.Drawing.ColorTranslator.FromHtml("#CCFFCC")
        range_panel_2.BackColor = System.Drawing.ColorTranslator.FromHtml("#99CCFF")
        range_panel_1.BackColor = System.Drawing.ColorTranslator.FromHtml("#3366FF")


        '//////////////////////////////////////////////////////////////////
        '/////////////SECTION PROPERTIES
        '//////////////////////////////////////////////////////////////////


        Area_text.Name = "Area_text"
        ' Every quantity in this section follows one pattern: the caption goes in Propz_Row_1, the
        ' value in Propz_Row_2 and the unit in Propz_units, all in column 0 and the same row. Row
        ' n of the three tables therefore always belongs to one quantity, and a new quantity needs
        ' the same row number in all three.
        Area_text.Text = "Area"
        Area_text.TextAlign = ContentAlignment.MiddleCenter
        Area_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        ' Controls.Add(control, column, row) puts the label in a fixed cell, here column 0, row 0,
        ' rather than in the next free cell.
        Propz_Row_1.Controls.Add(Area_text, 0, 0)
        ' The caption and the value each get their own hover handler, here Area_Hover and
        ' AreaV_Hover. Unit labels in this section get none.
        AddHandler Area_text.MouseHover, AddressOf Area_Hover

        ' Value labels are given no Text here and stay empty until other code fills them.
        Area_value.Name = "Area_value"
        Area_value.TextAlign = ContentAlignment.MiddleCenter
        Area_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(Area_value, 0, 0)
        AddHandler Area_value.MouseHover, AddressOf AreaV_Hover

        Area_units.Name = "Area_units"
        ' Units are fixed text: mm-based for geometry, GPa for the E and G averages, and kN-based
        ' for the stiffness products.
        Area_units.Text = "mm^2"
        Area_units.TextAlign = ContentAlignment.MiddleCenter
        Area_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(Area_units, 0, 0)

        xbar_text.Name = "xbar_text"
        xbar_text.Text = "x centr"
        xbar_text.TextAlign = ContentAlignment.MiddleCenter
        xbar_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        ' The row index advances by one per quantity: 0 for Area, 1 for x centr and 2 for y centr,
        ' up to 27 for Ky.
        Propz_Row_1.Controls.Add(xbar_text, 0, 1)
        AddHandler xbar_text.MouseHover, AddressOf xbar_Hover

        xbar_value.Name = "xbar_value"
        xbar_value.TextAlign = ContentAlignment.MiddleCenter
        xbar_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(xbar_value, 0, 1)
        AddHandler xbar_value.MouseHover, AddressOf xbarV_Hover

        xbar_units.Name = "xbar_units"
        xbar_units.Text = "mm"
        xbar_units.TextAlign = ContentAlignment.MiddleCenter
        xbar_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(xbar_units, 0, 1)

        ybar_text.Name = "ybar_text"
        ybar_text.Text = "y centr"
        ybar_text.TextAlign = ContentAlignment.MiddleCenter
        ybar_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(ybar_text, 0, 2)
        AddHandler ybar_text.MouseHover, AddressOf ybar_Hover

        ybar_value.Name = "ybar_value"
        ybar_value.TextAlign = ContentAlignment.MiddleCenter
        ybar_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(ybar_value, 0, 2)
        AddHandler ybar_value.MouseHover, AddressOf ybarV_Hover

        ybar_units.Name = "ybar_units"
        ybar_units.Text = "mm"
        ybar_units.TextAlign = ContentAlignment.MiddleCenter
        ybar_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(ybar_units, 0, 2)

        ' E avg takes row 3 with unit GPa. Its hover pair is Eavg_Hover for the caption and
        ' EavgV_Hover for the value.
        Eavg_text.Name = "Eavg_text"
        Eavg_text.Text = "E avg"
        Eavg_text.TextAlign = ContentAlignment.MiddleCenter
        Eavg_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(Eavg_text, 0, 3)
        AddHandler Eavg_text.MouseHover, AddressOf Eavg_Hover

        Eavg_value.Name = "Eavg_value"
        Eavg_value.TextAlign = ContentAlignment.MiddleCenter
        Eavg_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(Eavg_value, 0, 3)
        AddHandler Eavg_value.MouseHover, AddressOf EavgV_Hover

        Eavg_units.Name = "Eavg_units"
        Eavg_units.Text = "GPa"
        Eavg_units.TextAlign = ContentAlignment.MiddleCenter
        Eavg_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(Eavg_units, 0, 3)

        ' EA is labelled kN while E avg is in GPa and Area in mm^2. The two agree because 1 GPa is
        ' 1 kN/mm^2, so 70 GPa times 100 mm^2 gives 7000 kN.
        EA_text.Name = "EA_text"
        EA_text.Text = "EA"
        EA_text.TextAlign = ContentAlignment.MiddleCenter
        EA_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(EA_text, 0, 4)
        AddHandler EA_text.MouseHover, AddressOf EA_Hover

        EA_value.Name = "EA_value"
        EA_value.TextAlign = ContentAlignment.MiddleCenter
        EA_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(EA_value, 0, 4)
        AddHandler EA_value.MouseHover, AddressOf EAV_Hover

        EA_units.Name = "EA_units"
        EA_units.Text = "kN"
        EA_units.TextAlign = ContentAlignment.MiddleCenter
        EA_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(EA_units, 0, 4)

        ' G avg takes row 5 with unit GPa, the same unit as E avg.
        Gavg_text.Name = "Gavg_text"
        Gavg_text.Text = "G avg"
        Gavg_text.TextAlign = ContentAlignment.MiddleCenter
        Gavg_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(Gavg_text, 0, 5)
        AddHandler Gavg_text.MouseHover, AddressOf Gavg_Hover

        Gavg_value.Name = "Gavg_value"
        Gavg_value.TextAlign = ContentAlignment.MiddleCenter
        Gavg_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(Gavg_value, 0, 5)
        AddHandler Gavg_value.MouseHover, AddressOf GavgV_Hover

        Gavg_units.Name = "Gavg_units"
        Gavg_units.Text = "GPa"
        Gavg_units.TextAlign = ContentAlignment.MiddleCenter
        Gavg_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(Gavg_units, 0, 5)

        ' Ix avg, Iy avg, Ixy avg and Ip avg take rows 6 to 9, all in mm^4.
        Ixavg_text.Name = "Ixavg_text"
        Ixavg_text.Text = "Ix avg"
        Ixavg_text.TextAlign = ContentAlignment.MiddleCenter
        Ixavg_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(Ixavg_text, 0, 6)
        AddHandler Ixavg_text.MouseHover, AddressOf Ixavg_Hover

        Ixavg_value.Name = "Ixavg_value"
        Ixavg_value.TextAlign = ContentAlignment.MiddleCenter
        Ixavg_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(Ixavg_value, 0, 6)
        AddHandler Ixavg_value.MouseHover, AddressOf IxavgV_Hover

        Ixavg_units.Name = "Ixavg_units"
        Ixavg_units.Text = "mm^4"
        Ixavg_units.TextAlign = ContentAlignment.MiddleCenter
        Ixavg_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(Ixavg_units, 0, 6)

        Iyavg_text.Name = "Iyavg_text"
        Iyavg_text.Text = "Iy avg"
        Iyavg_text.TextAlign = ContentAlignment.MiddleCenter
        Iyavg_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(Iyavg_text, 0, 7)
        AddHandler Iyavg_text.MouseHover, AddressOf Iyavg_Hover

        Iyavg_value.Name = "Iyavg_value"
        Iyavg_value.TextAlign = ContentAlignment.MiddleCenter
        Iyavg_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(Iyavg_value, 0, 7)
        AddHandler Iyavg_value.MouseHover, AddressOf IyavgV_Hover

        Iyavg_units.Name = "Iyavg_units"
        Iyavg_units.Text = "mm^4"
        Iyavg_units.TextAlign = ContentAlignment.MiddleCenter
        Iyavg_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(Iyavg_units, 0, 7)

        Ixyavg_text.Name = "Ixyavg_text"
        Ixyavg_text.Text = "Ixy avg"
        Ixyavg_text.TextAlign = ContentAlignment.MiddleCenter
        Ixyavg_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(Ixyavg_text, 0, 8)
        AddHandler Ixyavg_text.MouseHover, AddressOf Ixyavg_Hover

        Ixyavg_value.Name = "Ixyavg_value"
        Ixyavg_value.TextAlign = ContentAlignment.MiddleCenter
        Ixyavg_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(Ixyavg_value, 0, 8)
        AddHandler Ixyavg_value.MouseHover, AddressOf IxyavgV_Hover

        Ixyavg_units.Name = "Ixyavg_units"
        Ixyavg_units.Text = "mm^4"
        Ixyavg_units.TextAlign = ContentAlignment.MiddleCenter
        Ixyavg_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(Ixyavg_units, 0, 8)

        ' Ip's three labels are declared here on their own rather than in the long list above,
        ' with the same As New rule. They take row 9, between Ixy avg at row 8 and EIx at row 10,
        ' so the row numbers stay continuous.
        Dim Ip_text, Ip_value, Ip_units As New Label

        Ip_text.Name = "Ip_text"
        Ip_text.Text = "Ip avg"
        Ip_text.TextAlign = ContentAlignment.MiddleCenter
        Ip_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(Ip_text, 0, 9)
        AddHandler Ip_text.MouseHover, AddressOf Ip_Hover

        Ip_value.Name = "Ip_value"
        Ip_value.TextAlign = ContentAlignment.MiddleCenter
        Ip_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(Ip_value, 0, 9)
        AddHandler Ip_value.MouseHover, AddressOf IpV_Hover

        Ip_units.Name = "Ip_units"
        Ip_units.Text = "mm^4"
        Ip_units.TextAlign = ContentAlignment.MiddleCenter
        Ip_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(Ip_units, 0, 9)

        EIx_text.Name = "EIx_text"
        EIx_text.Text = "EIx"
        EIx_text.TextAlign = ContentAlignment.MiddleCenter
        EIx_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(EIx_text, 0, 10)
        AddHandler EIx_text.MouseHover, AddressOf EIx_Hover

        EIx_value.Name = "EIx_value"
        EIx_value.TextAlign = ContentAlignment.MiddleCenter
        EIx_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(EIx_value, 0, 10)
        AddHandler EIx_value.MouseHover, AddressOf EIxV_Hover

        EIx_units.Name = "EIx_units"
        ' kN-mm^2 follows from GPa times mm^4, since 1 GPa is 1 kN/mm^2. For example, 70 GPa times
        ' 1000 mm^4 gives 70000 kN-mm^2.
        EIx_units.Text = "kN-mm^2"
        EIx_units.TextAlign = ContentAlignment.MiddleCenter
        EIx_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(EIx_units, 0, 10)

        EIy_text.Name = "EIy_text"
        EIy_text.Text = "EIy"
        EIy_text.TextAlign = ContentAlignment.MiddleCenter
        EIy_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(EIy_text, 0, 11)
        AddHandler EIy_text.MouseHover, AddressOf EIy_Hover

        EIy_value.Name = "EIy_value"
        EIy_value.TextAlign = ContentAlignment.MiddleCenter
        EIy_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(EIy_value, 0, 11)
        AddHandler EIy_value.MouseHover, AddressOf EIyV_Hover

        EIy_units.Name = "EIy_units"
        EIy_units.Text = "kN-mm^2"
        EIy_units.TextAlign = ContentAlignment.MiddleCenter
        EIy_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(EIy_units, 0, 11)

        EIxy_text.Name = "EIxy_text"
        EIxy_text.Text = "EIxy"
        EIxy_text.TextAlign = ContentAlignment.MiddleCenter
        EIxy_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(EIxy_text, 0, 12)
        AddHandler EIxy_text.MouseHover, AddressOf EIxy_Hover

        EIxy_value.Name = "EIxy_value"
        EIxy_value.TextAlign = ContentAlignment.MiddleCenter
        EIxy_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(EIxy_value, 0, 12)
        AddHandler EIxy_value.MouseHover, AddressOf EIxyV_Hover

        EIxy_units.Name = "EIxy_units"
        EIxy_units.Text = "kN-mm^2"
        EIxy_units.TextAlign = ContentAlignment.MiddleCenter
        EIxy_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(EIxy_units, 0, 12)

        ' The caption EI 11 goes on the label whose variable is named EImax, and EI 22 goes on
        ' EImin. The Name strings keep the EImax and EImin form.
        EImax_text.Name = "EImax_text"
        EImax_text.Text = "EI 11"
        EImax_text.TextAlign = ContentAlignment.MiddleCenter
        EImax_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(EImax_text, 0, 13)
        AddHandler EImax_text.MouseHover, AddressOf EImax_Hover

        EImax_value.Name = "EImax_value"
        EImax_value.TextAlign = ContentAlignment.MiddleCenter
        EImax_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(EImax_value, 0, 13)
        AddHandler EImax_value.MouseHover, AddressOf EImaxV_Hover

        EImax_units.Name = "EImax_units"
        EImax_units.Text = "kN-mm^2"
        EImax_units.TextAlign = ContentAlignment.MiddleCenter
        EImax_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(EImax_units, 0, 13)

        EImin_text.Name = "EImin_text"
        EImin_text.Text = "EI 22"
        EImin_text.TextAlign = ContentAlignment.MiddleCenter
        EImin_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(EImin_text, 0, 14)
        AddHandler EImin_text.MouseHover, AddressOf EImin_Hover

        EImin_value.Name = "EImin_value"
        EImin_value.TextAlign = ContentAlignment.MiddleCenter
        EImin_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(EImin_value, 0, 14)
        AddHandler EImin_value.MouseHover, AddressOf EIminV_Hover

        EImin_units.Name = "EImin_units"
        EImin_units.Text = "kN-mm^2"
        EImin_units.TextAlign = ContentAlignment.MiddleCenter
        EImin_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(EImin_units, 0, 14)

        theta_text.Name = "theta_text"
        ' In the Symbol font the letter Q is drawn as the Greek capital theta, so this caption
        ' shows theta although the string holds Q. Changing the font to Arial would show a plain
        ' Q. Its font size is 10 rather than 8.
        theta_text.Text = "Q"
        theta_text.TextAlign = ContentAlignment.MiddleCenter
        theta_text.Font = New Font("Symbol", 10, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(theta_text, 0, 15)
        AddHandler theta_text.MouseHover, AddressOf theta_Hover

        theta_value.Name = "theta_value"
        theta_value.TextAlign = ContentAlignment.MiddleCenter
        theta_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(theta_value, 0, 15)
        AddHandler theta_value.MouseHover, AddressOf thetaV_Hover

        theta_units.Name = "theta_units"
        theta_units.Text = "degrees"
        theta_units.TextAlign = ContentAlignment.MiddleCenter
        theta_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(theta_units, 0, 15)

        Rgx_text.Name = "Rgx_text"
        ' Rg x and Rg y take rows 16 and 17 in mm, followed by Sx and Sy in mm^3 at rows 18 and
        ' 19.
        Rgx_text.Text = "Rg x"
        Rgx_text.TextAlign = ContentAlignment.MiddleCenter
        Rgx_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(Rgx_text, 0, 16)
        AddHandler Rgx_text.MouseHover, AddressOf Rgx_Hover

        Rgx_value.Name = "Rgx_value"
        Rgx_value.TextAlign = ContentAlignment.MiddleCenter
        Rgx_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(Rgx_value, 0, 16)
        AddHandler Rgx_value.MouseHover, AddressOf RgxV_Hover

        Rgx_units.Name = "Rgx_units"
        Rgx_units.Text = "mm"
        Rgx_units.TextAlign = ContentAlignment.MiddleCenter
        Rgx_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(Rgx_units, 0, 16)

        Rgy_text.Name = "Rgy_text"
        Rgy_text.Text = "Rg y"
        Rgy_text.TextAlign = ContentAlignment.MiddleCenter
        Rgy_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(Rgy_text, 0, 17)
        AddHandler Rgy_text.MouseHover, AddressOf Rgy_Hover

        Rgy_value.Name = "Rgy_value"
        Rgy_value.TextAlign = ContentAlignment.MiddleCenter
        Rgy_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(Rgy_value, 0, 17)
        AddHandler Rgy_value.MouseHover, AddressOf RgyV_Hover

        Rgy_units.Name = "Rgy_units"
        Rgy_units.Text = "mm"
        Rgy_units.TextAlign = ContentAlignment.MiddleCenter
        Rgy_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(Rgy_units, 0, 17)

        Sx_text.Name = "Sx_text"
        Sx_text.Text = "Sx"
        Sx_text.TextAlign = ContentAlignment.MiddleCenter
        Sx_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(Sx_text, 0, 18)
        AddHandler Sx_text.MouseHover, AddressOf Sx_Hover

        Sx_value.Name = "Sx_value"
        Sx_value.TextAlign = ContentAlignment.MiddleCenter
        Sx_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(Sx_value, 0, 18)
        AddHandler Sx_value.MouseHover, AddressOf SxV_Hover

        Sx_units.Name = "Sx_units"
        Sx_units.Text = "mm^3"
        Sx_units.TextAlign = ContentAlignment.MiddleCenter
        Sx_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(Sx_units, 0, 18)

        Sy_text.Name = "Sy_text"
        Sy_text.Text = "Sy"
        Sy_text.TextAlign = ContentAlignment.MiddleCenter
        Sy_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(Sy_text, 0, 19)
        AddHandler Sy_text.MouseHover, AddressOf Sy_Hover

        Sy_value.Name = "Sy_value"
        Sy_value.TextAlign = ContentAlignment.MiddleCenter
        Sy_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(Sy_value, 0, 19)
        AddHandler Sy_value.MouseHover, AddressOf SyV_Hover

        Sy_units.Name = "Sy_units"
        Sy_units.Text = "mm^3"
        Sy_units.TextAlign = ContentAlignment.MiddleCenter
        Sy_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(Sy_units, 0, 19)

        xshr_text.Name = "xshr_text"
        xshr_text.Text = "x shear"
        xshr_text.TextAlign = ContentAlignment.MiddleCenter
        xshr_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(xshr_text, 0, 20)
        AddHandler xshr_text.MouseHover, AddressOf xshr_Hover

        xshr_value.Name = "xshr_value"
        xshr_value.TextAlign = ContentAlignment.MiddleCenter
        ' From x shear at row 20 through Ky at row 27, the value labels use a 6 point font instead
        ' of 8. The captions and units in those rows stay at 8 point.
        xshr_value.Font = New Font("Arial", 6, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(xshr_value, 0, 20)
        AddHandler xshr_value.MouseHover, AddressOf xshrV_Hover

        xshr_units.Name = "xshr_units"
        xshr_units.Text = "mm"
        xshr_units.TextAlign = ContentAlignment.MiddleCenter
        xshr_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(xshr_units, 0, 20)

        yshr_text.Name = "yshr_text"
        yshr_text.Text = "y shear"
        yshr_text.TextAlign = ContentAlignment.MiddleCenter
        yshr_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(yshr_text, 0, 21)
        AddHandler yshr_text.MouseHover, AddressOf yshr_Hover

        yshr_value.Name = "yshr_value"
        yshr_value.TextAlign = ContentAlignment.MiddleCenter
        yshr_value.Font = New Font("Arial", 6, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(yshr_value, 0, 21)
        AddHandler yshr_value.MouseHover, AddressOf yshrV_Hover

        yshr_units.Name = "yshr_units"
        yshr_units.Text = "mm"
        yshr_units.TextAlign = ContentAlignment.MiddleCenter
        yshr_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(yshr_units, 0, 21)

        J_text.Name = "J_text"
        ' J avg takes row 22 in mm^4. GJ follows at row 23 in kN-mm^2, which again comes from GPa
        ' times mm^4.
        J_text.Text = "J avg"
        J_text.TextAlign = ContentAlignment.MiddleCenter
        J_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(J_text, 0, 22)
        AddHandler J_text.MouseHover, AddressOf J_Hover

        J_value.Name = "J_value"
        J_value.TextAlign = ContentAlignment.MiddleCenter
        J_value.Font = New Font("Arial", 6, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(J_value, 0, 22)
        AddHandler J_value.MouseHover, AddressOf JV_Hover

        J_units.Name = "J_units"
        J_units.Text = "mm^4"
        J_units.TextAlign = ContentAlignment.MiddleCenter
        J_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(J_units, 0, 22)

        GJ_text.Name = "GJ_text"
        GJ_text.Text = "GJ"
        GJ_text.TextAlign = ContentAlignment.MiddleCenter
        GJ_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(GJ_text, 0, 23)
        AddHandler GJ_text.MouseHover, AddressOf GJ_Hover

        GJ_value.Name = "GJ_value"
        GJ_value.TextAlign = ContentAlignment.MiddleCenter
        GJ_value.Font = New Font("Arial", 6, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(GJ_value, 0, 23)
        AddHandler GJ_value.MouseHover, AddressOf GJV_Hover

        GJ_units.Name = "GJ_units"
        GJ_units.Text = "kN-mm^2"
        GJ_units.TextAlign = ContentAlignment.MiddleCenter
        GJ_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(GJ_units, 0, 23)

        Cw_text.Name = "Cw_text"
        Cw_text.Text = "Cw"
        Cw_text.TextAlign = ContentAlignment.MiddleCenter
        Cw_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(Cw_text, 0, 24)
        AddHandler Cw_text.MouseHover, AddressOf Cw_Hover

        Cw_value.Name = "Cw_value"
        Cw_value.TextAlign = ContentAlignment.MiddleCenter
        Cw_value.Font = New Font("Arial", 6, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(Cw_value, 0, 24)
        AddHandler Cw_value.MouseHover, AddressOf CwV_Hover

        Cw_units.Name = "Cw_units"
        ' Cw is in mm^6, and GCw at row 25 in kN-mm^4 follows from GPa times mm^6.
        Cw_units.Text = "mm^6"
        Cw_units.TextAlign = ContentAlignment.MiddleCenter
        Cw_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(Cw_units, 0, 24)

        GCw_text.Name = "GCw_text"
        GCw_text.Text = "GCw"
        GCw_text.TextAlign = ContentAlignment.MiddleCenter
        GCw_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(GCw_text, 0, 25)
        AddHandler GCw_text.MouseHover, AddressOf GCw_Hover

        GCw_value.Name = "GCw_value"
        GCw_value.TextAlign = ContentAlignment.MiddleCenter
        GCw_value.Font = New Font("Arial", 6, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(GCw_value, 0, 25)
        AddHandler GCw_value.MouseHover, AddressOf GCwV_Hover

        GCw_units.Name = "GCw_units"
        GCw_units.Text = "kN-mm^4"
        GCw_units.TextAlign = ContentAlignment.MiddleCenter
        GCw_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(GCw_units, 0, 25)

        Kx_text.Name = "Kx_text"
        Kx_text.Text = "Kx"
        Kx_text.TextAlign = ContentAlignment.MiddleCenter
        Kx_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(Kx_text, 0, 26)
        AddHandler Kx_text.MouseHover, AddressOf Kx_Hover

        Kx_value.Name = "Kx_value"
        Kx_value.TextAlign = ContentAlignment.MiddleCenter
        Kx_value.Font = New Font("Arial", 6, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(Kx_value, 0, 26)
        AddHandler Kx_value.MouseHover, AddressOf KxV_Hover

        Kx_units.Name = "Kx_units"
        ' Kx and Ky show a dash as their unit, at rows 26 and 27. They are the last rows of the
        ' property tables.
        Kx_units.Text = "-"
        Kx_units.TextAlign = ContentAlignment.MiddleCenter
        Kx_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(Kx_units, 0, 26)

        Ky_text.Name = "Ky_text"
        Ky_text.Text = "Ky"
        Ky_text.TextAlign = ContentAlignment.MiddleCenter
        Ky_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_1.Controls.Add(Ky_text, 0, 27)
        AddHandler Ky_text.MouseHover, AddressOf Ky_Hover

        Ky_value.Name = "Ky_value"
        Ky_value.TextAlign = ContentAlignment.MiddleCenter
        Ky_value.Font = New Font("Arial", 6, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_Row_2.Controls.Add(Ky_value, 0, 27)
        AddHandler Ky_value.MouseHover, AddressOf KyV_Hover

        Ky_units.Name = "Ky_units"
        Ky_units.Text = "-"
        Ky_units.TextAlign = ContentAlignment.MiddleCenter
        Ky_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Propz_units.Controls.Add(Ky_units, 0, 27)

        '///////////////////////////////////
        '/////////// LOADS 
        '///////////////////////////////////

        Vx_text.Name = "Vx_text"
        ' The load labels are laid out across rather than down. They take columns 0 to 5 of row 0
        ' in Loads_row1, Loads_row2 and Loads_units, in the order Vx, Vy, Pz, Mx, My, Mz, so
        ' column n of the three tables belongs to one load.
        Vx_text.Text = "Vx"
        Vx_text.TextAlign = ContentAlignment.MiddleCenter
        Vx_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_row1.Controls.Add(Vx_text, 0, 0)
        AddHandler Vx_text.MouseHover, AddressOf Vx_Hover

        Vx_value.Name = "Vx_value"
        Vx_value.TextAlign = ContentAlignment.MiddleCenter
        Vx_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_row2.Controls.Add(Vx_value, 0, 0)
        AddHandler Vx_value.MouseHover, AddressOf VxV_Hover

        Vx_units.Name = "Vx_units"
        ' Forces are labelled N and moments N-mm. These differ from the kN used for the stiffness
        ' units in the property tables.
        Vx_units.Text = "N"
        Vx_units.TextAlign = ContentAlignment.MiddleCenter
        Vx_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_units.Controls.Add(Vx_units, 0, 0)

        Vy_text.Name = "Vy_text"
        Vy_text.Text = "Vy"
        Vy_text.TextAlign = ContentAlignment.MiddleCenter
        Vy_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_row1.Controls.Add(Vy_text, 1, 0)
        AddHandler Vy_text.MouseHover, AddressOf Vy_Hover

        Vy_value.Name = "Vy_value"
        Vy_value.TextAlign = ContentAlignment.MiddleCenter
        Vy_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_row2.Controls.Add(Vy_value, 1, 0)
        AddHandler Vy_value.MouseHover, AddressOf VyV_Hover

        Vy_units.Name = "Vy_units"
        Vy_units.Text = "N"
        Vy_units.TextAlign = ContentAlignment.MiddleCenter
        Vy_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_units.Controls.Add(Vy_units, 1, 0)

        Pz_text.Name = "Pz_text"
        Pz_text.Text = "Pz"
        Pz_text.TextAlign = ContentAlignment.MiddleCenter
        Pz_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_row1.Controls.Add(Pz_text, 2, 0)
        AddHandler Pz_text.MouseHover, AddressOf Pz_Hover

        Pz_value.Name = "Pz_value"
        Pz_value.TextAlign = ContentAlignment.MiddleCenter
        Pz_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_row2.Controls.Add(Pz_value, 2, 0)
        AddHandler Pz_value.MouseHover, AddressOf PzV_Hover

        Pz_units.Name = "Pz_units"
        Pz_units.Text = "N"
        Pz_units.TextAlign = ContentAlignment.MiddleCenter
        Pz_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_units.Controls.Add(Pz_units, 2, 0)

        Mx_text.Name = "Mx_text"
        Mx_text.Text = "Mx"
        Mx_text.TextAlign = ContentAlignment.MiddleCenter
        Mx_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_row1.Controls.Add(Mx_text, 3, 0)
        AddHandler Mx_text.MouseHover, AddressOf Mx_Hover

        Mx_value.Name = "Mx_value"
        Mx_value.TextAlign = ContentAlignment.MiddleCenter
        Mx_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_row2.Controls.Add(Mx_value, 3, 0)
        AddHandler Mx_value.MouseHover, AddressOf MxV_Hover

        Mx_units.Name = "Mx_units"
        Mx_units.Text = "N-mm"
        Mx_units.TextAlign = ContentAlignment.MiddleCenter
        Mx_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_units.Controls.Add(Mx_units, 3, 0)

        My_text.Name = "My_text"
        My_text.Text = "My"
        My_text.TextAlign = ContentAlignment.MiddleCenter
        My_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_row1.Controls.Add(My_text, 4, 0)
        AddHandler My_text.MouseHover, AddressOf My_Hover

        My_value.Name = "My_value"
        My_value.TextAlign = ContentAlignment.MiddleCenter
        My_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_row2.Controls.Add(My_value, 4, 0)
        AddHandler My_value.MouseHover, AddressOf MyV_Hover

        My_units.Name = "My_units"
        My_units.Text = "N-mm"
        My_units.TextAlign = ContentAlignment.MiddleCenter
        My_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_units.Controls.Add(My_units, 4, 0)

        Mz_text.Name = "Mz_text"
        Mz_text.Text = "Mz"
        Mz_text.TextAlign = ContentAlignment.MiddleCenter
        Mz_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_row1.Controls.Add(Mz_text, 5, 0)
        AddHandler Mz_text.MouseHover, AddressOf Mz_Hover

        Mz_value.Name = "Mz_value"
        Mz_value.TextAlign = ContentAlignment.MiddleCenter
        Mz_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_row2.Controls.Add(Mz_value, 5, 0)
        AddHandler Mz_value.MouseHover, AddressOf MzV_Hover

        Mz_units.Name = "Mz_units"
        Mz_units.Text = "N-mm"
        Mz_units.TextAlign = ContentAlignment.MiddleCenter
        Mz_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Loads_units.Controls.Add(Mz_units, 5, 0)

        '///////////////////////////////////
        '//////////STRESS & STRAIN
        '//////////////////////////////////

        sigzz_text.Name = "sigzz_text"
        ' Stress and strain captions get no hover handler, unlike the property and load captions;
        ' only their max and min values do. The four quantities take columns 0 to 3: sigma zz,
        ' sigma xz, sigma yz and epsilon zz.
        sigzz_text.Text = "sigma zz"
        sigzz_text.TextAlign = ContentAlignment.MiddleCenter
        sigzz_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        stress_row1.Controls.Add(sigzz_text, 0, 0)

        sigzz_max_value.Name = "sigzz_max_value"
        sigzz_max_value.TextAlign = ContentAlignment.MiddleCenter
        sigzz_max_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        ' Max values go into stress_row3 and min values into stress_row2, each in the same column
        ' as its caption. Code that fills them has to use the table that matches max or min, not
        ' the order of the names.
        stress_row3.Controls.Add(sigzz_max_value, 0, 0)
        AddHandler sigzz_max_value.MouseHover, AddressOf sigzz_maxV_Hover

        sigzz_min_value.Name = "sigzz_min_value"
        sigzz_min_value.TextAlign = ContentAlignment.MiddleCenter
        sigzz_min_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        stress_row2.Controls.Add(sigzz_min_value, 0, 0)
        AddHandler sigzz_min_value.MouseHover, AddressOf sigzz_minV_Hover

        sigzz_units.Name = "sigzz_units"
        sigzz_units.Text = "MPa"
        sigzz_units.TextAlign = ContentAlignment.MiddleCenter
        sigzz_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        stress_units.Controls.Add(sigzz_units, 0, 0)

        sigxz_text.Name = "sigxz_text"
        sigxz_text.Text = "sigma xz"
        sigxz_text.TextAlign = ContentAlignment.MiddleCenter
        sigxz_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        stress_row1.Controls.Add(sigxz_text, 1, 0)

        sigxz_max_value.Name = "sigxz_max_value"
        sigxz_max_value.TextAlign = ContentAlignment.MiddleCenter
        ' The two shear stress columns, xz and yz, use a 6 point font for their max and min
        ' values. sigma zz and epsilon zz stay at 8 point.
        sigxz_max_value.Font = New Font("Arial", 6, FontStyle.Regular, GraphicsUnit.Point, 0)
        stress_row3.Controls.Add(sigxz_max_value, 1, 0)
        AddHandler sigxz_max_value.MouseHover, AddressOf sigxz_maxV_Hover

        sigxz_min_value.Name = "sigxz_min_value"
        sigxz_min_value.TextAlign = ContentAlignment.MiddleCenter
        sigxz_min_value.Font = New Font("Arial", 6, FontStyle.Regular, GraphicsUnit.Point, 0)
        stress_row2.Controls.Add(sigxz_min_value, 1, 0)
        AddHandler sigxz_min_value.MouseHover, AddressOf sigxz_minV_Hover

        sigxz_units.Name = "sigxz_units"
        sigxz_units.Text = "MPa"
        sigxz_units.TextAlign = ContentAlignment.MiddleCenter
        sigxz_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        stress_units.Controls.Add(sigxz_units, 1, 0)

        sigyz_text.Name = "sigyz_text"
        sigyz_text.Text = "sigma yz"
        sigyz_text.TextAlign = ContentAlignment.MiddleCenter
        sigyz_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        stress_row1.Controls.Add(sigyz_text, 2, 0)

        sigyz_max_value.Name = "sigyz_max_value"
        sigyz_max_value.TextAlign = ContentAlignment.MiddleCenter
        sigyz_max_value.Font = New Font("Arial", 6, FontStyle.Regular, GraphicsUnit.Point, 0)
        stress_row3.Controls.Add(sigyz_max_value, 2, 0)
        AddHandler sigyz_max_value.MouseHover, AddressOf sigyz_maxV_Hover

        sigyz_min_value.Name = "sigyz_min_value"
        sigyz_min_value.TextAlign = ContentAlignment.MiddleCenter
        sigyz_min_value.Font = New Font("Arial", 6, FontStyle.Regular, GraphicsUnit.Point, 0)
        stress_row2.Controls.Add(sigyz_min_value, 2, 0)
        AddHandler sigyz_min_value.MouseHover, AddressOf sigyz_minV_Hover

        sigyz_units.Name = "sigyz_units"
        sigyz_units.Text = "MPa"
        sigyz_units.TextAlign = ContentAlignment.MiddleCenter
        sigyz_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        stress_units.Controls.Add(sigyz_units, 2, 0)

        epszz_text.Name = "epszz_text"
        epszz_text.Text = "epsilon zz"
        epszz_text.TextAlign = ContentAlignment.MiddleCenter
        epszz_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        stress_row1.Controls.Add(epszz_text, 3, 0)

        epszz_max_value.Name = "epszz_max_value"
        epszz_max_value.TextAlign = ContentAlignment.MiddleCenter
        epszz_max_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        stress_row3.Controls.Add(epszz_max_value, 3, 0)
        AddHandler epszz_max_value.MouseHover, AddressOf epszz_maxV_Hover

        epszz_min_value.Name = "epszz_min_value"
        epszz_min_value.TextAlign = ContentAlignment.MiddleCenter
        epszz_min_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        stress_row2.Controls.Add(epszz_min_value, 3, 0)
        AddHandler epszz_min_value.MouseHover, AddressOf epszz_minV_Hover

        epszz_units.Name = "epszz_units"
        ' epsilon zz is labelled in microstrain, while the three stresses are in MPa.
        epszz_units.Text = "microstrain"
        epszz_units.TextAlign = ContentAlignment.MiddleCenter
        epszz_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        stress_units.Controls.Add(epszz_units, 3, 0)

        '///////////////////////////////////
        '//////////TWIST
        '//////////////////////////////////


        twist_text.Name = "twist_text"
        ' This is the same Symbol font Q used for the theta caption above, drawn as theta, at 10
        ' point.
        twist_text.Text = "Q"
        twist_text.TextAlign = ContentAlignment.MiddleCenter
        twist_text.Font = New Font("Symbol", 10, FontStyle.Regular, GraphicsUnit.Point, 0)
        twist_row1.Controls.Add(twist_text, 0, 0)

        twist_value.Name = "twist_value"
        twist_value.TextAlign = ContentAlignment.MiddleCenter
        ' The twist value uses a 6 point font and is the only label in the twist group with a
        ' hover handler.
        twist_value.Font = New Font("Arial", 6, FontStyle.Regular, GraphicsUnit.Point, 0)
        twist_row2.Controls.Add(twist_value, 0, 0)
        AddHandler twist_value.MouseHover, AddressOf twistV_Hover

        ' The variable carries a _label suffix because twist_units is already the name of the
        ' table it goes into. Its Name is still set to "twist_units", so the label and its
        ' container share that name.
        twist_units_label.Name = "twist_units"
        twist_units_label.Text = "degrees"
        twist_units_label.TextAlign = ContentAlignment.MiddleCenter
        twist_units_label.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        twist_units.Controls.Add(twist_units_label, 0, 0)

        '///////////////////////////////////
        '//////////Range Boxes
        '//////////////////////////////////


        range_1_text.Name = "range1"
        ' Ten range labels go down column 0 of the Range table in rows 0 to 9, one more than the
        ' nine colored range panels. They use a 7 point font and get no text and no hover handler
        ' here.
        range_1_text.TextAlign = ContentAlignment.MiddleCenter
        range_1_text.Font = New Font("Arial", 7, FontStyle.Regular, GraphicsUnit.Point, 0)
        ' range_n_text goes into row n-1, so range1 sits in row 0 and range10 in row 9.
        Range.Controls.Add(range_1_text, 0, 0)

        range_2_text.Name = "range2"
        range_2_text.TextAlign = ContentAlignment.MiddleCenter
        range_2_text.Font = New Font("Arial", 7, FontStyle.Regular, GraphicsUnit.Point, 0)
        Range.Controls.Add(range_2_text, 0, 1)

        range_3_text.Name = "range3"
        range_3_text.TextAlign = ContentAlignment.MiddleCenter
        range_3_text.Font = New Font("Arial", 7, FontStyle.Regular, GraphicsUnit.Point, 0)
        Range.Controls.Add(range_3_text, 0, 2)

        range_4_text.Name = "range4"
        range_4_text.TextAlign = ContentAlignment.MiddleCenter
        range_4_text.Font = New Font("Arial", 7, FontStyle.Regular, GraphicsUnit.Point, 0)
        Range.Controls.Add(range_4_text, 0, 3)

        range_5_text.Name = "range5"
        range_5_text.TextAlign = ContentAlignment.MiddleCenter
        range_5_text.Font = New Font("Arial", 7, FontStyle.Regular, GraphicsUnit.Point, 0)
        Range.Controls.Add(range_5_text, 0, 4)

        range_6_text.Name = "range6"
        range_6_text.TextAlign = ContentAlignment.MiddleCenter
        range_6_text.Font = New Font("Arial", 7, FontStyle.Regular, GraphicsUnit.Point, 0)
        Range.Controls.Add(range_6_text, 0, 5)

        range_7_text.Name = "range7"
        range_7_text.TextAlign = ContentAlignment.MiddleCenter
        range_7_text.Font = New Font("Arial", 7, FontStyle.Regular, GraphicsUnit.Point, 0)
        Range.Controls.Add(range_7_text, 0, 6)

        range_8_text.Name = "range8"
        range_8_text.TextAlign = ContentAlignment.MiddleCenter
        range_8_text.Font = New Font("Arial", 7, FontStyle.Regular, GraphicsUnit.Point, 0)
        Range.Controls.Add(range_8_text, 0, 7)

        range_9_text.Name = "range9"
        range_9_text.TextAlign = ContentAlignment.MiddleCenter
        range_9_text.Font = New Font("Arial", 7, FontStyle.Regular, GraphicsUnit.Point, 0)
        Range.Controls.Add(range_9_text, 0, 8)

        range_10_text.Name = "range10"
        range_10_text.TextAlign = ContentAlignment.MiddleCenter
        range_10_text.Font = New Font("Arial", 7, FontStyle.Regular, GraphicsUnit.Point, 0)
        ' range10 fills the last cell, row 9, and is the final step of Load. Every label above
        ' therefore exists before the form is first shown.
        Range.Controls.Add(range_10_text, 0, 9)
    End Sub
End Class
