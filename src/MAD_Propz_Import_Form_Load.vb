' Takes one imported shape record and loads it into the editing form that matches its type string,
' so the user can review or change it. Each branch stores the shape name in shape_for_editing,
' shows the form, and then copies the name and colour plus values from two 1-based arrays into
' that form's controls. Geometry comes from import_shape_form and material values from
' import_sect_props, while Polygon shapes instead read rows from import_points. Each shape type
' reads its own subset of slots, so the slot numbers below are the contract with whatever built
' the arrays. A type string that matches no branch changes nothing.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D

Partial Public Class MAD_Propz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The parameters are declared without types, so they are Object and every index and assignment
    ''' is late-bound. Only indices 1 and up are read from the arrays. A missing slot raises an
    ''' index error partway through a branch, which leaves the form shown and partly filled.
    ''' </summary>
    Sub import_form_load(ByVal import_shape_name, ByVal import_shape_type, ByVal import_shape_color, ByVal import_shape_form, ByVal import_sect_props, ByVal import_points, ByVal num_points)

        ' Rectangle uses geometry slots 1-4 and section slots 1-6: material in 1-3, rotation in 4,
        ' and the two flip flags in 5 and 6.
        If import_shape_type = "Rectangle" Then
            ' Set before Show, so any code the form runs as it appears can already read the name
            ' of the shape being edited.
            shape_for_editing = import_shape_name
            ' The form is shown first and filled afterwards, so the values written here replace
            ' whatever the form put in these controls when it loaded.
            Rectangular_Section.Show()
            Rectangular_Section.shape_name.Text = import_shape_name
            Rectangular_Section.color_list.Text = import_shape_color

            ' Slots 1 and 2 hold the reference point. Every branch except Polygon reads it from
            ' these same two slots.
            Rectangular_Section.shape_x1.Text = import_shape_form(1)
            Rectangular_Section.shape_y1.Text = import_shape_form(2)

            ' Slots 3 and 4 feed d1 and d2. Only Rectangle, Triangle and Circle read slot 3, and
            ' only Rectangle and Triangle read slot 4.
            Rectangular_Section.d1.Text = import_shape_form(3)
            Rectangular_Section.d2.Text = import_shape_form(4)
            ' The rotation comes from the section-property array (slot 4), not from the geometry
            ' array.
            Rectangular_Section.theta.Text = import_sect_props(4)

            ' Section slots 1-3 fill modulus, shear_modulus and nu in the same order in every
            ' branch.
            Rectangular_Section.modulus.Text = import_sect_props(1)
            Rectangular_Section.shear_modulus.Text = import_sect_props(2)
            Rectangular_Section.nu.Text = import_sect_props(3)

            ' Checked takes a Boolean, so the Object in slots 5 and 6 is converted at run time:
            ' numbers map zero to False and anything else to True. A value that cannot convert
            ' throws.
            Rectangular_Section.flip_x_check.Checked = import_sect_props(5)
            Rectangular_Section.flip_y_check.Checked = import_sect_props(6)

        ElseIf import_shape_type = "Circle" Then
            shape_for_editing = import_shape_name
            Circular_Shape.Show()
            Circular_Shape.shape_name.Text = import_shape_name
            Circular_Shape.color_list.Text = import_shape_color

            Circular_Shape.shape_x1.Text = import_shape_form(1)
            Circular_Shape.shape_y1.Text = import_shape_form(2)

            Circular_Shape.shape_r.Text = import_shape_form(3)

            Circular_Shape.modulus.Text = import_sect_props(1)
            Circular_Shape.shear_modulus.Text = import_sect_props(2)
            Circular_Shape.nu.Text = import_sect_props(3)

        ElseIf import_shape_type = "Triangle" Then
            shape_for_editing = import_shape_name
            Triangular_Shape.Show()
            Triangular_Shape.shape_name.Text = import_shape_name
            Triangular_Shape.color_list.Text = import_shape_color

            Triangular_Shape.shape_x1.Text = import_shape_form(1)
            Triangular_Shape.shape_y1.Text = import_shape_form(2)

            Triangular_Shape.d1.Text = import_shape_form(3)
            Triangular_Shape.d2.Text = import_shape_form(4)
            Triangular_Shape.theta.Text = import_sect_props(4)

            Triangular_Shape.modulus.Text = import_sect_props(1)
            Triangular_Shape.shear_modulus.Text = import_sect_props(2)
            Triangular_Shape.nu.Text = import_sect_props(3)

            Triangular_Shape.flip_x_check.Checked = import_sect_props(5)
            Triangular_Shape.flip_y_check.Checked = import_sect_props(6)

        ElseIf import_shape_type = "Fillet" Then
            shape_for_editing = import_shape_name
            Fillet__Shape.Show()
            Fillet__Shape.shape_name.Text = import_shape_name
            Fillet__Shape.color_list.Text = import_shape_color

            Fillet__Shape.shape_x1.Text = import_shape_form(1)
            Fillet__Shape.shape_y1.Text = import_shape_form(2)

            Fillet__Shape.shape_x2.Text = import_shape_form(5)
            Fillet__Shape.shape_y2.Text = import_shape_form(6)

            Fillet__Shape.theta.Text = import_sect_props(4)

            Fillet__Shape.modulus.Text = import_sect_props(1)
            Fillet__Shape.shear_modulus.Text = import_sect_props(2)
            Fillet__Shape.nu.Text = import_sect_props(3)

            Fillet__Shape.flip_x_check.Checked = import_sect_props(5)
            Fillet__Shape.flip_y_check.Checked = import_sect_props(6)

        ElseIf import_shape_type = "Radius" Then
            shape_for_editing = import_shape_name
            Radius__Shape.Show()
            Radius__Shape.shape_name.Text = import_shape_name
            Radius__Shape.color_list.Text = import_shape_color

            Radius__Shape.shape_x1.Text = import_shape_form(1)
            Radius__Shape.shape_y1.Text = import_shape_form(2)

            Radius__Shape.shape_x2.Text = import_shape_form(5)
            Radius__Shape.shape_y2.Text = import_shape_form(6)

            Radius__Shape.shape_t1.Text = import_shape_form(7)

            Radius__Shape.theta.Text = import_sect_props(4)

            Radius__Shape.modulus.Text = import_sect_props(1)
            Radius__Shape.shear_modulus.Text = import_sect_props(2)
            Radius__Shape.nu.Text = import_sect_props(3)

            Radius__Shape.flip_x_check.Checked = import_sect_props(5)
            Radius__Shape.flip_y_check.Checked = import_sect_props(6)

        ElseIf import_shape_type = "Angle" Then
            shape_for_editing = import_shape_name
            Angle__Shape.Show()
            Angle__Shape.shape_name.Text = import_shape_name
            Angle__Shape.color_list.Text = import_shape_color

            Angle__Shape.shape_x1.Text = import_shape_form(1)
            Angle__Shape.shape_y1.Text = import_shape_form(2)

            Angle__Shape.shape_t1.Text = import_shape_form(7)

            Angle__Shape.shape_t2.Text = import_shape_form(8)

            Angle__Shape.shape_L1.Text = import_shape_form(9)
            Angle__Shape.shape_L2.Text = import_shape_form(10)

            ' Zero in slot 11 means no radius, so the control shows the words "No Radius" instead
            ' of 0. Any other value is shown as the number.
            If import_shape_form(11) = 0 Then
                Angle__Shape.shape_r1.Text = "No Radius"
            Else
                Angle__Shape.shape_r1.Text = import_shape_form(11)
            End If

            ' Unlike r1, r2 is chosen from a list, and slot 12 only decides which entry is picked.
            ' For example, slot 12 = 0 selects "No Radius", while 2.5 or any other nonzero value
            ' selects "r1 + t1", and the number itself is not kept.
            If import_shape_form(12) = 0 Then
                Angle__Shape.shape_r2.SelectedItem = "No Radius"
            Else
                Angle__Shape.shape_r2.SelectedItem = "r1 + t1"
            End If


            ' Angle fills both angle fields: theta_global from geometry slot 13 and theta from
            ' section slot 4.
            Angle__Shape.theta_global.Text = import_shape_form(13)
            Angle__Shape.theta.Text = import_sect_props(4)

            Angle__Shape.modulus.Text = import_sect_props(1)
            Angle__Shape.shear_modulus.Text = import_sect_props(2)
            Angle__Shape.nu.Text = import_sect_props(3)

            Angle__Shape.flip_x_check.Checked = import_sect_props(5)
            Angle__Shape.flip_y_check.Checked = import_sect_props(6)

        ElseIf import_shape_type = "C" Then
            shape_for_editing = import_shape_name
            C__Shape.Show()
            C__Shape.shape_name.Text = import_shape_name
            C__Shape.color_list.Text = import_shape_color

            C__Shape.shape_x1.Text = import_shape_form(1)
            C__Shape.shape_y1.Text = import_shape_form(2)

            C__Shape.shape_t1.Text = import_shape_form(7)
            C__Shape.shape_t2.Text = import_shape_form(8)
            C__Shape.shape_t3.Text = import_shape_form(14)

            C__Shape.shape_L1.Text = import_shape_form(9)
            C__Shape.shape_L2.Text = import_shape_form(10)
            C__Shape.shape_L3.Text = import_shape_form(15)

            ' Same zero-means-"No Radius" rule as Angle's r1.
            If import_shape_form(11) = 0 Then
                C__Shape.shape_r1.Text = "No Radius"
            Else
                C__Shape.shape_r1.Text = import_shape_form(11)
            End If

            If import_shape_form(12) = 0 Then
                C__Shape.shape_r2.SelectedItem = "No Radius"
            Else
                C__Shape.shape_r2.SelectedItem = "r1 + t1"
            End If

            ' Slot 16 works like slot 11: zero shows "No Radius" and any other value is shown as
            ' the number.
            If import_shape_form(16) = 0 Then
                C__Shape.shape_r3.Text = "No Radius"
            Else
                C__Shape.shape_r3.Text = import_shape_form(16)
            End If

            ' Slot 17 works like slot 12 but picks "r3 + t1". For example, 0 gives "No Radius" and
            ' 4 gives "r3 + t1".
            If import_shape_form(17) = 0 Then
                C__Shape.shape_r4.SelectedItem = "No Radius"
            Else
                C__Shape.shape_r4.SelectedItem = "r3 + t1"
            End If

            ' Section slot 4 is not read in this branch.
            C__Shape.theta_global.Text = import_shape_form(13)

            C__Shape.modulus.Text = import_sect_props(1)
            C__Shape.shear_modulus.Text = import_sect_props(2)
            C__Shape.nu.Text = import_sect_props(3)

            C__Shape.flip_x_check.Checked = import_sect_props(5)
            C__Shape.flip_y_check.Checked = import_sect_props(6)

        ElseIf import_shape_type = "Z" Then
            shape_for_editing = import_shape_name
            Z__Shape.Show()
            Z__Shape.shape_name.Text = import_shape_name
            Z__Shape.color_list.Text = import_shape_color

            Z__Shape.shape_x1.Text = import_shape_form(1)
            Z__Shape.shape_y1.Text = import_shape_form(2)

            Z__Shape.shape_t1.Text = import_shape_form(7)
            Z__Shape.shape_t2.Text = import_shape_form(8)
            Z__Shape.shape_t3.Text = import_shape_form(14)

            Z__Shape.shape_L1.Text = import_shape_form(9)
            Z__Shape.shape_L2.Text = import_shape_form(10)
            Z__Shape.shape_L3.Text = import_shape_form(15)

            If import_shape_form(11) = 0 Then
                Z__Shape.shape_r1.Text = "No Radius"
            Else
                Z__Shape.shape_r1.Text = import_shape_form(11)
            End If

            If import_shape_form(12) = 0 Then
                Z__Shape.shape_r2.SelectedItem = "No Radius"
            Else
                Z__Shape.shape_r2.SelectedItem = "r1 + t1"
            End If

            If import_shape_form(16) = 0 Then
                Z__Shape.shape_r3.Text = "No Radius"
            Else
                Z__Shape.shape_r3.Text = import_shape_form(16)
            End If

            If import_shape_form(17) = 0 Then
                Z__Shape.shape_r4.SelectedItem = "No Radius"
            Else
                Z__Shape.shape_r4.SelectedItem = "r3 + t1"
            End If

            Z__Shape.theta_global.Text = import_shape_form(13)

            Z__Shape.modulus.Text = import_sect_props(1)
            Z__Shape.shear_modulus.Text = import_sect_props(2)
            Z__Shape.nu.Text = import_sect_props(3)

            Z__Shape.flip_x_check.Checked = import_sect_props(5)
            Z__Shape.flip_y_check.Checked = import_sect_props(6)


        ElseIf import_shape_type = "T" Then
            shape_for_editing = import_shape_name
            T__Shape.Show()
            T__Shape.shape_name.Text = import_shape_name
            T__Shape.color_list.Text = import_shape_color

            T__Shape.shape_x1.Text = import_shape_form(1)
            T__Shape.shape_y1.Text = import_shape_form(2)

            T__Shape.shape_t1.Text = import_shape_form(7)
            T__Shape.shape_t2.Text = import_shape_form(8)

            T__Shape.shape_L1.Text = import_shape_form(9)
            T__Shape.shape_L2.Text = import_shape_form(10)

            ' Zero means "No Radius"; any other value is shown as written.
            If import_shape_form(11) = 0 Then
                T__Shape.shape_r1.Text = "No Radius"
            Else
                T__Shape.shape_r1.Text = import_shape_form(11)
            End If

            T__Shape.theta_global.Text = import_shape_form(13)

            T__Shape.modulus.Text = import_sect_props(1)
            T__Shape.shear_modulus.Text = import_sect_props(2)
            T__Shape.nu.Text = import_sect_props(3)

            T__Shape.flip_x_check.Checked = import_sect_props(5)
            T__Shape.flip_y_check.Checked = import_sect_props(6)

        ElseIf import_shape_type = "I" Then
            shape_for_editing = import_shape_name
            I__Shape.Show()
            I__Shape.shape_name.Text = import_shape_name
            I__Shape.color_list.Text = import_shape_color

            I__Shape.shape_x1.Text = import_shape_form(1)
            I__Shape.shape_y1.Text = import_shape_form(2)

            I__Shape.shape_t1.Text = import_shape_form(7)
            I__Shape.shape_t2.Text = import_shape_form(8)
            I__Shape.shape_t3.Text = import_shape_form(14)

            I__Shape.shape_L1.Text = import_shape_form(9)
            I__Shape.shape_L2.Text = import_shape_form(10)
            I__Shape.shape_L3.Text = import_shape_form(15)

            If import_shape_form(11) = 0 Then
                I__Shape.shape_r1.Text = "No Radius"
            Else
                I__Shape.shape_r1.Text = import_shape_form(11)
            End If

            ' Unlike C, Z, Angle and Channel, slot 12 here is a real radius. For example, 3 shows
            ' "3" and 0 shows "No Radius".
            If import_shape_form(12) = 0 Then
                I__Shape.shape_r2.Text = "No Radius"
            Else
                I__Shape.shape_r2.Text = import_shape_form(12)
            End If

            I__Shape.theta_global.Text = import_shape_form(13)

            I__Shape.modulus.Text = import_sect_props(1)
            I__Shape.shear_modulus.Text = import_sect_props(2)
            I__Shape.nu.Text = import_sect_props(3)

            I__Shape.flip_x_check.Checked = import_sect_props(5)
            I__Shape.flip_y_check.Checked = import_sect_props(6)

        ElseIf import_shape_type = "Hat" Then
            shape_for_editing = import_shape_name
            Hat__Shape.Show()
            Hat__Shape.shape_name.Text = import_shape_name
            Hat__Shape.color_list.Text = import_shape_color

            Hat__Shape.shape_x1.Text = import_shape_form(1)
            Hat__Shape.shape_y1.Text = import_shape_form(2)

            Hat__Shape.shape_t1.Text = import_shape_form(7)
            Hat__Shape.shape_t2.Text = import_shape_form(8)
            Hat__Shape.shape_t3.Text = import_shape_form(14)

            Hat__Shape.shape_L1.Text = import_shape_form(9)
            Hat__Shape.shape_L2.Text = import_shape_form(10)
            Hat__Shape.shape_H.Text = import_shape_form(15)

            If import_shape_form(11) = 0 Then
                Hat__Shape.shape_r1.Text = "No Radius"
            Else
                Hat__Shape.shape_r1.Text = import_shape_form(11)
            End If

            ' As for I, slot 12 is a typed radius, not a list choice.
            If import_shape_form(12) = 0 Then
                Hat__Shape.shape_r2.Text = "No Radius"
            Else
                Hat__Shape.shape_r2.Text = import_shape_form(12)
            End If

            Hat__Shape.theta_global.Text = import_shape_form(13)

            Hat__Shape.modulus.Text = import_sect_props(1)
            Hat__Shape.shear_modulus.Text = import_sect_props(2)
            Hat__Shape.nu.Text = import_sect_props(3)

            Hat__Shape.theta.Text = import_sect_props(4)

            Hat__Shape.flip_x_check.Checked = import_sect_props(5)
            Hat__Shape.flip_y_check.Checked = import_sect_props(6)

        ElseIf import_shape_type = "Channel" Then
            shape_for_editing = import_shape_name
            Channel__Shape.Show()
            Channel__Shape.shape_name.Text = import_shape_name
            Channel__Shape.color_list.Text = import_shape_color

            Channel__Shape.shape_x1.Text = import_shape_form(1)
            Channel__Shape.shape_y1.Text = import_shape_form(2)

            Channel__Shape.shape_t1.Text = import_shape_form(7)
            Channel__Shape.shape_t2.Text = import_shape_form(8)

            Channel__Shape.shape_L1.Text = import_shape_form(9)
            Channel__Shape.shape_L2.Text = import_shape_form(10)

            If import_shape_form(11) = 0 Then
                Channel__Shape.shape_r1.Text = "No Radius"
            Else
                Channel__Shape.shape_r1.Text = import_shape_form(11)
            End If

            ' Only zero versus nonzero matters here: nonzero selects "r1 + t1".
            If import_shape_form(12) = 0 Then
                Channel__Shape.shape_r2.SelectedItem = "No Radius"
            Else
                Channel__Shape.shape_r2.SelectedItem = "r1 + t1"
            End If

            Channel__Shape.theta_global.Text = import_shape_form(13)

            Channel__Shape.modulus.Text = import_sect_props(1)
            Channel__Shape.shear_modulus.Text = import_sect_props(2)
            Channel__Shape.nu.Text = import_sect_props(3)

            Channel__Shape.flip_x_check.Checked = import_sect_props(5)
            Channel__Shape.flip_y_check.Checked = import_sect_props(6)

        ElseIf import_shape_type = "Tube" Then
            shape_for_editing = import_shape_name
            Tube__Shape.Show()
            Tube__Shape.shape_name.Text = import_shape_name
            Tube__Shape.color_list.Text = import_shape_color

            Tube__Shape.shape_x1.Text = import_shape_form(1)
            Tube__Shape.shape_y1.Text = import_shape_form(2)
            Tube__Shape.shape_r1.Text = import_shape_form(11)
            Tube__Shape.shape_r2.Text = import_shape_form(12)

            ' -500 in slot 16 marks a closed tube. For example, -500 shows "Closed Tube" while 90
            ' shows 90. A real angle of -500 could not be told apart from this marker.
            If import_shape_form(16) = -500 Then
                Tube__Shape.shape_theta1.Text = "Closed Tube"
            Else
                Tube__Shape.shape_theta1.Text = import_shape_form(16)
            End If

            ' Slot 17 follows the same -500 rule for the second angle.
            If import_shape_form(17) = -500 Then
                Tube__Shape.shape_theta2.Text = "Closed Tube"
            Else
                Tube__Shape.shape_theta2.Text = import_shape_form(17)
            End If

            ' Tube sets no rotation and no flip flags.
            Tube__Shape.modulus.Text = import_sect_props(1)
            Tube__Shape.shear_modulus.Text = import_sect_props(2)
            Tube__Shape.nu.Text = import_sect_props(3)

        ElseIf import_shape_type = "Polygon" Then
            shape_for_editing = import_shape_name
            Polygon__Shape.Show()
            Polygon__Shape.shape_name.Text = import_shape_name
            Polygon__Shape.color_list.Text = import_shape_color

            Polygon__Shape.modulus.Text = import_sect_props(1)
            Polygon__Shape.shear_modulus.Text = import_sect_props(2)
            Polygon__Shape.nu.Text = import_sect_props(3)

            ' Declared without a type, so the counter is an Object converted on each use.
            Dim i

            ' When num_points is zero or negative the loop does not run and the table is left as
            ' it was.
            For i = 1 To num_points
                ' Each pass appends a row and then writes to row i - 1. That is the new row only
                ' when the table started empty; otherwise the values land in rows that were
                ' already there.
                Polygon__Shape.points_table.Rows.Add()
                ' Column 0 holds a 1-based point number. For example, with num_points = 3, rows 0,
                ' 1 and 2 are numbered 1, 2 and 3.
                Polygon__Shape.points_table.Rows(i - 1).Cells(0).Value = i
                ' Columns 1 and 2 of the point array fill cells 1 and 2 of the same row.
                Polygon__Shape.points_table.Rows(i - 1).Cells(1).Value = import_points(i, 1)
                Polygon__Shape.points_table.Rows(i - 1).Cells(2).Value = import_points(i, 2)
            Next

        End If


    End Sub


End Class
