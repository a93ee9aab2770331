''' <summary>
''' A window that shows the section properties of one shape picked from a combo box. On load it
''' places itself just left of MAD_Propz.Toolbox and fills Shape_List with
''' shape_names(1..num_shapes) plus a special "Choose Shape From Chart" entry. It also builds
''' sixteen property rows of labels spread across three table panels: names, values and units. When
''' a shape is selected, the handler finds its index in shape_names and writes formatted numbers
''' from sect_props into the value labels. It finds those labels by Name, so the Name strings set in
''' Load and the ones looked up in the selection handler must match exactly. The special entry
''' instead disables this form and pushes it behind MAD_Propz, enlarges the chart and sets
''' Global_Variables.waiting_for_shape_selection so that a later chart click can pick the shape.
''' Closing the form re-enables MAD_Propz.
''' </summary>
Public Class Shape_Propz

    ''' <summary>
    ''' The 48 labels are locals of this method; once they are added to the panels, the only way to
    ''' reach them again is by their Name through the panels' Controls collections, as the selection
    ''' handler does.
    ''' </summary>
    Public Sub Shape_Propz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim cntr As Int32, n As Int32
        Dim Area_text As New Label, Area_value As New Label, Area_units As New Label
        Dim ybar_text As New Label, ybar_value As New Label, ybar_units As New Label
        Dim xbar_text As New Label, xbar_value As New Label, xbar_units As New Label
        Dim Eavg_text As New Label, Eavg_value As New Label, Eavg_units As New Label
        Dim Ixavg_text As New Label, Ixavg_value As New Label, Ixavg_units As New Label
        Dim Iyavg_text As New Label, Iyavg_value As New Label, Iyavg_units As New Label
        Dim Ixyavg_text As New Label, Ixyavg_value As New Label, Ixyavg_units As New Label
        Dim EA_text As New Label, EA_value As New Label, EA_units As New Label
        Dim EIx_text As New Label, EIx_value As New Label, EIx_units As New Label
        Dim EIy_text As New Label, EIy_value As New Label, EIy_units As New Label
        Dim EIxy_text As New Label, EIxy_value As New Label, EIxy_units As New Label
        Dim EImax_text As New Label, EImax_value As New Label, EImax_units As New Label
        Dim EImin_text As New Label, EImin_value As New Label, EImin_units As New Label
        Dim theta_text As New Label, theta_value As New Label, theta_units As New Label
        Dim Rgx_text As New Label, Rgx_value As New Label, Rgx_units As New Label
        Dim Rgy_text As New Label, Rgy_value As New Label, Rgy_units As New Label

        ' Position the form near the toolbox.
        Me.TopMost = True
        ' PointToScreen on an empty Point gives the toolbox's client origin in screen coordinates.
        ' The form is then shifted left by a tenth of its own width; the Y factor of 0.0 leaves Y
        ' unchanged. For example, with the toolbox at (800, 200) and a form 300 wide, X becomes
        ' 800 - 30 = 770 and the form sits at (770, 200).
        Dim toolbox_pos As Point = MAD_Propz.Toolbox.PointToScreen(New Point)
        toolbox_pos.X = CInt(toolbox_pos.X - 0.1 * Me.Width)
        toolbox_pos.Y = CInt(toolbox_pos.Y + 0.0 * Me.Height)
        Me.Location = toolbox_pos

        ' Fill the combo box with the shape names.
        For n = 1 To num_shapes
            ' shape_names is read from index 1 up to num_shapes, so list position k-1 holds shape
            ' k. If num_shapes is below 1 the loop does not run and only the special entry
            ' appears.
            Shape_List.Items.Add(shape_names(n))
        Next n
        ' The special entry goes last, and its text must be identical to the string that
        ' Shape_List_SelectedIndexChanged compares against; otherwise choosing it would be treated
        ' as a shape-name lookup.
        Shape_List.Items.Add("Choose Shape From Chart")

        ' Add the created labels to the tps.
        ' Area
        Area_text.Name = "Area_text"
        Area_text.Text = "Area"
        Area_text.TextAlign = ContentAlignment.MiddleCenter
        Area_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        ' The Add(control, column, row) overload places each label in column 0. Each property uses
        ' the same row index in Shape_Propz_Row_1, Shape_Propz_Row_2 and Shape_Propz_units, so its
        ' name, value and unit line up across the three panels; row 0 here is Area.
        Shape_Propz_Row_1.Controls.Add(Area_text, 0, 0)

        ' This Name is the key that the selection handler uses to find the label and write the
        ' area into it.
        Area_value.Name = "Area_value"
        Area_value.TextAlign = ContentAlignment.MiddleCenter
        Area_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        ' Value labels start with no text and stay blank until a shape is chosen from the list.
        Shape_Propz_Row_2.Controls.Add(Area_value, 0, 0)

        Area_units.Name = "Area_units"
        ' The unit text is copied once, at load, from the label of the same name in
        ' MAD_Propz.Propz_units. Later changes to that label do not reach this form, and if no
        ' control by that name exists, the indexer yields Nothing and reading .Text throws.
        Area_units.Text = MAD_Propz.Propz_units.Controls("Area_units").Text
        Area_units.TextAlign = ContentAlignment.MiddleCenter
        Area_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_units.Controls.Add(Area_units, 0, 0)

        ' x bar
        xbar_text.Name = "xbar_text"
        xbar_text.Text = "x centr"
        xbar_text.TextAlign = ContentAlignment.MiddleCenter
        xbar_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        ' Rows run 0 to 15 in the order Area, x centr, y centr, E, Ix, Iy, Ixy, EA, EIx, EIy,
        ' EIxy, EI 11, EI 22, angle, Rg x, Rg y.
        Shape_Propz_Row_1.Controls.Add(xbar_text, 0, 1)

        xbar_value.Name = "xbar_value"
        xbar_value.TextAlign = ContentAlignment.MiddleCenter
        xbar_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_2.Controls.Add(xbar_value, 0, 1)

        xbar_units.Name = "xbar_units"
        xbar_units.Text = MAD_Propz.Propz_units.Controls("xbar_units").Text
        xbar_units.TextAlign = ContentAlignment.MiddleCenter
        xbar_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_units.Controls.Add(xbar_units, 0, 1)

        ' y bar
        ybar_text.Name = "ybar_text"
        ybar_text.Text = "y centr"
        ybar_text.TextAlign = ContentAlignment.MiddleCenter
        ybar_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_1.Controls.Add(ybar_text, 0, 2)

        ybar_value.Name = "ybar_value"
        ybar_value.TextAlign = ContentAlignment.MiddleCenter
        ybar_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_2.Controls.Add(ybar_value, 0, 2)

        ybar_units.Name = "ybar_units"
        ybar_units.Text = MAD_Propz.Propz_units.Controls("ybar_units").Text
        ybar_units.TextAlign = ContentAlignment.MiddleCenter
        ybar_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_units.Controls.Add(ybar_units, 0, 2)

        ' Eavg
        Eavg_text.Name = "Eavg_text"
        Eavg_text.Text = "E"
        Eavg_text.TextAlign = ContentAlignment.MiddleCenter
        Eavg_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_1.Controls.Add(Eavg_text, 0, 3)

        Eavg_value.Name = "Eavg_value"
        Eavg_value.TextAlign = ContentAlignment.MiddleCenter
        Eavg_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_2.Controls.Add(Eavg_value, 0, 3)

        Eavg_units.Name = "Eavg_units"
        Eavg_units.Text = MAD_Propz.Propz_units.Controls("Eavg_units").Text
        Eavg_units.TextAlign = ContentAlignment.MiddleCenter
        Eavg_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_units.Controls.Add(Eavg_units, 0, 3)

        ' Ixavg
        Ixavg_text.Name = "Ixavg_text"
        Ixavg_text.Text = "Ix"
        Ixavg_text.TextAlign = ContentAlignment.MiddleCenter
        Ixavg_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        ' The Ix, Iy and Ixy rows show values derived at selection time from two sect_props
        ' columns rather than one stored column.
        Shape_Propz_Row_1.Controls.Add(Ixavg_text, 0, 4)

        Ixavg_value.Name = "Ixavg_value"
        Ixavg_value.TextAlign = ContentAlignment.MiddleCenter
        Ixavg_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_2.Controls.Add(Ixavg_value, 0, 4)

        Ixavg_units.Name = "Ixavg_units"
        Ixavg_units.Text = MAD_Propz.Propz_units.Controls("Ixavg_units").Text
        Ixavg_units.TextAlign = ContentAlignment.MiddleCenter
        Ixavg_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_units.Controls.Add(Ixavg_units, 0, 4)

        ' Iyavg
        Iyavg_text.Name = "Iyavg_text"
        Iyavg_text.Text = "Iy"
        Iyavg_text.TextAlign = ContentAlignment.MiddleCenter
        Iyavg_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_1.Controls.Add(Iyavg_text, 0, 5)

        Iyavg_value.Name = "Iyavg_value"
        Iyavg_value.TextAlign = ContentAlignment.MiddleCenter
        Iyavg_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_2.Controls.Add(Iyavg_value, 0, 5)

        Iyavg_units.Name = "Iyavg_units"
        Iyavg_units.Text = MAD_Propz.Propz_units.Controls("Iyavg_units").Text
        Iyavg_units.TextAlign = ContentAlignment.MiddleCenter
        Iyavg_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_units.Controls.Add(Iyavg_units, 0, 5)

        ' Ixyavg
        Ixyavg_text.Name = "Ixyavg_text"
        Ixyavg_text.Text = "Ixy"
        Ixyavg_text.TextAlign = ContentAlignment.MiddleCenter
        Ixyavg_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_1.Controls.Add(Ixyavg_text, 0, 6)

        Ixyavg_value.Name = "Ixyavg_value"
        Ixyavg_value.TextAlign = ContentAlignment.MiddleCenter
        Ixyavg_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_2.Controls.Add(Ixyavg_value, 0, 6)

        Ixyavg_units.Name = "Ixyavg_units"
        Ixyavg_units.Text = MAD_Propz.Propz_units.Controls("Ixyavg_units").Text
        Ixyavg_units.TextAlign = ContentAlignment.MiddleCenter
        Ixyavg_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_units.Controls.Add(Ixyavg_units, 0, 6)

        ' EA
        EA_text.Name = "EA_text"
        EA_text.Text = "EA"
        EA_text.TextAlign = ContentAlignment.MiddleCenter
        EA_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_1.Controls.Add(EA_text, 0, 7)

        EA_value.Name = "EA_value"
        EA_value.TextAlign = ContentAlignment.MiddleCenter
        EA_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_2.Controls.Add(EA_value, 0, 7)

        EA_units.Name = "EA_units"
        EA_units.Text = MAD_Propz.Propz_units.Controls("EA_units").Text
        EA_units.TextAlign = ContentAlignment.MiddleCenter
        EA_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_units.Controls.Add(EA_units, 0, 7)

        ' EIx
        EIx_text.Name = "EIx_text"
        EIx_text.Text = "EIx"
        EIx_text.TextAlign = ContentAlignment.MiddleCenter
        EIx_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_1.Controls.Add(EIx_text, 0, 8)

        EIx_value.Name = "EIx_value"
        EIx_value.TextAlign = ContentAlignment.MiddleCenter
        EIx_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_2.Controls.Add(EIx_value, 0, 8)

        EIx_units.Name = "EIx_units"
        EIx_units.Text = MAD_Propz.Propz_units.Controls("EIx_units").Text
        EIx_units.TextAlign = ContentAlignment.MiddleCenter
        EIx_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_units.Controls.Add(EIx_units, 0, 8)

        ' EIy
        EIy_text.Name = "EIy_text"
        EIy_text.Text = "EIy"
        EIy_text.TextAlign = ContentAlignment.MiddleCenter
        EIy_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_1.Controls.Add(EIy_text, 0, 9)

        EIy_value.Name = "EIy_value"
        EIy_value.TextAlign = ContentAlignment.MiddleCenter
        EIy_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_2.Controls.Add(EIy_value, 0, 9)

        EIy_units.Name = "EIy_units"
        EIy_units.Text = MAD_Propz.Propz_units.Controls("EIy_units").Text
        EIy_units.TextAlign = ContentAlignment.MiddleCenter
        EIy_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_units.Controls.Add(EIy_units, 0, 9)

        ' EIxy
        EIxy_text.Name = "EIxy_text"
        EIxy_text.Text = "EIxy"
        EIxy_text.TextAlign = ContentAlignment.MiddleCenter
        EIxy_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_1.Controls.Add(EIxy_text, 0, 10)

        EIxy_value.Name = "EIxy_value"
        EIxy_value.TextAlign = ContentAlignment.MiddleCenter
        EIxy_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_2.Controls.Add(EIxy_value, 0, 10)

        EIxy_units.Name = "EIxy_units"
        EIxy_units.Text = MAD_Propz.Propz_units.Controls("EIxy_units").Text
        EIxy_units.TextAlign = ContentAlignment.MiddleCenter
        EIxy_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_units.Controls.Add(EIxy_units, 0, 10)

        ' EImax
        EImax_text.Name = "EImax_text"
        ' "EI 11" and "EI 22" head the rows whose labels are named EImax and EImin; the selection
        ' handler fills them from columns 13 and 14.
        EImax_text.Text = "EI 11"
        EImax_text.TextAlign = ContentAlignment.MiddleCenter
        EImax_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_1.Controls.Add(EImax_text, 0, 11)

        EImax_value.Name = "EImax_value"
        EImax_value.TextAlign = ContentAlignment.MiddleCenter
        EImax_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_2.Controls.Add(EImax_value, 0, 11)

        EImax_units.Name = "EImax_units"
        EImax_units.Text = MAD_Propz.Propz_units.Controls("EImax_units").Text
        EImax_units.TextAlign = ContentAlignment.MiddleCenter
        EImax_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_units.Controls.Add(EImax_units, 0, 11)

        ' EImin
        EImin_text.Name = "EImin_text"
        EImin_text.Text = "EI 22"
        EImin_text.TextAlign = ContentAlignment.MiddleCenter
        EImin_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_1.Controls.Add(EImin_text, 0, 12)

        EImin_value.Name = "EImin_value"
        EImin_value.TextAlign = ContentAlignment.MiddleCenter
        EImin_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_2.Controls.Add(EImin_value, 0, 12)

        EImin_units.Name = "EImin_units"
        EImin_units.Text = MAD_Propz.Propz_units.Controls("EImin_units").Text
        EImin_units.TextAlign = ContentAlignment.MiddleCenter
        EImin_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_units.Controls.Add(EImin_units, 0, 12)

        ' theta
        theta_text.Name = "theta_text"
        ' In the Symbol font the letter Q is drawn as the Greek capital theta, which is why this
        ' single label uses Symbol at 10 point instead of Arial at 8.
        theta_text.Text = "Q"
        theta_text.TextAlign = ContentAlignment.MiddleCenter
        theta_text.Font = New Font("Symbol", 10, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_1.Controls.Add(theta_text, 0, 13)

        theta_value.Name = "theta_value"
        theta_value.TextAlign = ContentAlignment.MiddleCenter
        theta_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_2.Controls.Add(theta_value, 0, 13)

        theta_units.Name = "theta_units"
        ' This is the only units label that is not copied from MAD_Propz.Propz_units; its text is
        ' fixed as "degrees".
        theta_units.Text = "degrees"
        theta_units.TextAlign = ContentAlignment.MiddleCenter
        theta_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_units.Controls.Add(theta_units, 0, 13)

        ' Rgx
        Rgx_text.Name = "Rgx_text"
        Rgx_text.Text = "Rg x"
        Rgx_text.TextAlign = ContentAlignment.MiddleCenter
        Rgx_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_1.Controls.Add(Rgx_text, 0, 14)

        Rgx_value.Name = "Rgx_value"
        Rgx_value.TextAlign = ContentAlignment.MiddleCenter
        Rgx_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_2.Controls.Add(Rgx_value, 0, 14)

        Rgx_units.Name = "Rgx_units"
        Rgx_units.Text = MAD_Propz.Propz_units.Controls("Rgx_units").Text
        Rgx_units.TextAlign = ContentAlignment.MiddleCenter
        Rgx_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_units.Controls.Add(Rgx_units, 0, 14)

        ' Rgy
        Rgy_text.Name = "Rgy_text"
        Rgy_text.Text = "Rg y"
        Rgy_text.TextAlign = ContentAlignment.MiddleCenter
        Rgy_text.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        ' Row 15 is the last row, so each panel needs at least 16 rows for Add to place these
        ' labels where intended.
        Shape_Propz_Row_1.Controls.Add(Rgy_text, 0, 15)

        Rgy_value.Name = "Rgy_value"
        Rgy_value.TextAlign = ContentAlignment.MiddleCenter
        Rgy_value.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_Row_2.Controls.Add(Rgy_value, 0, 15)

        Rgy_units.Name = "Rgy_units"
        Rgy_units.Text = MAD_Propz.Propz_units.Controls("Rgy_units").Text
        Rgy_units.TextAlign = ContentAlignment.MiddleCenter
        Rgy_units.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Shape_Propz_units.Controls.Add(Rgy_units, 0, 15)

    End Sub

    Private Sub Shape_Propz_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Handling FormClosed means MAD_Propz is enabled again however the form closes, whether
        ' through cancel or the window's close box.
        MAD_Propz.Enabled = True
    End Sub

    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        ' Close raises FormClosed, so the handler above also runs on this path.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The choice is decided by Shape_List.Text, not SelectedIndex, so the special entry is
    ''' recognised only by its exact string.
    ''' </summary>
    Private Sub Shape_List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Shape_List.SelectedIndexChanged
        Dim indx As Int32
        indx = 0

        ' If they are not choosing the special index, just fill the labels from sect_props.
        If Not Shape_List.Text = "Choose Shape From Chart" Then
            ' This is a linear scan over every shape index. If two shapes share the chosen name,
            ' each match overwrites the labels in turn and the highest index wins; if nothing
            ' matches, the labels keep their previous text.
            For indx = 1 To num_shapes
                If shape_names(indx) = Shape_List.Text Then

                    ' Every value is written with the pattern "0.000e+0", which shows four
                    ' significant digits in scientific form; for example, 1500 appears as
                    ' "1.500e+3".
                    Shape_Propz_Row_2.Controls("Area_value").Text = _
                    Format(sect_props(indx, 1), "0.000e+0")
                    Shape_Propz_Row_2.Controls("xbar_value").Text = _
                    Format(sect_props(indx, 2), "0.000e+0")
                    Shape_Propz_Row_2.Controls("ybar_value").Text = _
                    Format(sect_props(indx, 3), "0.000e+0")
                    ' Column 0 is shown on the E row and is also the divisor in the Ix, Iy, Ixy,
                    ' Rg x and Rg y rows below.
                    Shape_Propz_Row_2.Controls("Eavg_value").Text = _
                    Format(sect_props(indx, 0), "0.000e+0")
                    ' Ix is shown as column 10 (the EIx value) divided by column 0 (E). For
                    ' example, EIx = 2.0e6 and E = 2.0e5 give 10, displayed as "1.000e+1".
                    Shape_Propz_Row_2.Controls("Ixavg_value").Text = _
                    Format(sect_props(indx, 10) / sect_props(indx, 0), "0.000e+0")
                    Shape_Propz_Row_2.Controls("Iyavg_value").Text = _
                    Format(sect_props(indx, 11) / sect_props(indx, 0), "0.000e+0")
                    Shape_Propz_Row_2.Controls("Ixyavg_value").Text = _
                    Format(sect_props(indx, 12) / sect_props(indx, 0), "0.000e+0")
                    ' EA comes straight from column 4 and is not recomputed from columns 0 and 1.
                    Shape_Propz_Row_2.Controls("EA_value").Text = _
                    Format(sect_props(indx, 4), "0.000e+0")
                    Shape_Propz_Row_2.Controls("EIx_value").Text = _
                    Format(sect_props(indx, 10), "0.000e+0")
                    Shape_Propz_Row_2.Controls("EIy_value").Text = _
                    Format(sect_props(indx, 11), "0.000e+0")
                    Shape_Propz_Row_2.Controls("EIxy_value").Text = _
                    Format(sect_props(indx, 12), "0.000e+0")
                    ' The labels headed "EI 11" and "EI 22" take columns 13 and 14 as stored, with
                    ' no sorting or recalculation here.
                    Shape_Propz_Row_2.Controls("EImax_value").Text = _
                    Format(sect_props(indx, 13), "0.000e+0")
                    Shape_Propz_Row_2.Controls("EImin_value").Text = _
                    Format(sect_props(indx, 14), "0.000e+0")
                    ' The angle from column 15 goes through the same scientific format as every
                    ' other value, under the fixed "degrees" unit.
                    Shape_Propz_Row_2.Controls("theta_value").Text = _
                    Format(sect_props(indx, 15), "0.000e+0")
                    ' Rg x is the square root of EIx / E / A, that is, the square root of Ix over
                    ' area. With EIx = 2.0e6, E = 2.0e5 and A = 2.5, Ix = 10 and 10 / 2.5 = 4, so
                    ' the label shows "2.000e+0". A negative ratio makes Math.Sqrt return NaN.
                    Shape_Propz_Row_2.Controls("Rgx_value").Text = _
                    Format(Math.Sqrt(sect_props(indx, 10) / sect_props(indx, 0) / sect_props(indx, 1)), "0.000e+0")
                    ' Rg y follows the same steps as Rg x, using column 11 (EIy) in place of
                    ' column 10.
                    Shape_Propz_Row_2.Controls("Rgy_value").Text = _
                    Format(Math.Sqrt(sect_props(indx, 11) / sect_props(indx, 0) / sect_props(indx, 1)), "0.000e+0")
                End If
            Next indx
        Else

            ' Otherwise, put the form away and wait for the user to click on an element of the chart.
            Chart_Operations.clear_stress_strain_plots()
            ' Put it in the background.
            Me.Enabled = False
            ' The form is disabled rather than closed, so FormClosed does not fire here. Query and
            ' this form are sent behind the others, and MAD_Propz is enabled and raised so the
            ' user can click the chart.
            Query.SendToBack()
            Me.SendToBack()
            MAD_Propz.Enabled = True
            MAD_Propz.BringToFront()
            ' Enlarging the chart and setting waiting_for_shape_selection leave the next step to
            ' whichever code reads that flag on a chart click; this form stays disabled until that
            ' code acts.
            Chart_Operations.make_chart_big()
            Global_Variables.waiting_for_shape_selection = True
        End If

    End Sub
End Class
