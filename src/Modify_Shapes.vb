''' <summary>
''' This dialog moves, rotates, flips, copies or edits the shapes named in shape_names, with values
''' typed in or picked from the main chart.
''' </summary>
Public Class Modify_Shapes
    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click

        Me.Close()

    End Sub

    Private Sub Modify_Shapes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' DECLARE LOCAL VARIABLES'
        Dim num As Integer
        num = 0

        ' PLACES NAME OF CHOSEN UNIT SYSTEM ON LABELS '
        If units_toggle = "metric" Then
            translate_x_label.Text = "mm"
            translate_y_label.Text = "mm"
            rotate_x_label.Text = "mm"
            rotate_y_label.Text = "mm"
            flip_x_label.Text = "mm"
            flip_y_label.Text = "mm"
            copy_x_label.Text = "mm"
            copy_y_label.Text = "mm"
        Else
            translate_x_label.Text = "in"
            translate_y_label.Text = "in"
            rotate_x_label.Text = "in"
            rotate_y_label.Text = "in"
            flip_x_label.Text = "in"
            flip_y_label.Text = "in"
            copy_x_label.Text = "in"
            copy_y_label.Text = "in"
        End If

        ' DISABLE AND TUN ON TOP THE MAIN FORM - SO THAT THE USER CANNOT ACCESS MAIN MENU
        ' COMPLETE SOME SHAPE CREATION OPERATION BEFORE RETURNING TO MAIN FORM
        MAD_Propz.Enabled = False
        MAD_Propz.TopMost = True
        Me.TopMost = True

        'CALCULATE LOCATION OF FORM'
        Dim loc As Point = MAD_Propz.Toolbox.PointToScreen(New Point(0, 0))
        ' The dialog is placed relative to the top-left corner of Toolbox on screen. The Double
        ' results are narrowed to Integer when assigned. For example, with a width of 300 and a
        ' height of 460, X moves 42 pixels left and Y moves 23 pixels down.
        loc.X = loc.X - 0.14 * Me.Width
        loc.Y = loc.Y + 0.05 * Me.Height
        Me.Location = loc

        ' FILL LISTS WITH NAMES OF SHAPES
        For num = 1 To num_shapes
            Translate_Shape_List.Items.Add(shape_names(num))
            Rotate_Shape_List.Items.Add(shape_names(num))
            Flip_Shape_List.Items.Add(shape_names(num))
            edit_shape_list.Items.Add(shape_names(num))
            Copy_Shape_List.Items.Add(shape_names(num))
        Next num

        ' CREATE OPTION OF SELECTING SHAPE FROM THE CHART FOR EACH LIST
        edit_shape_list.Items.Add("Choose shape from chart")
        Translate_Shape_List.Items.Add("Choose shape from chart")
        Translate_Shape_List.Items.Add("Translate all shapes")
        Rotate_Shape_List.Items.Add("Choose shape from chart")
        Rotate_Shape_List.Items.Add("Rotate all shapes")
        Flip_Shape_List.Items.Add("Choose shape from chart")
        Flip_Shape_List.Items.Add("Flip all shapes")
        Copy_Shape_List.Items.Add("Choose shape from chart")


        ' ENSURE THAT LISTS ARE EMPTY AT START OF OPERATION'
        Translate_Shape_List.Text = ""
        Rotate_Shape_List.Text = ""
        Flip_Shape_List.Text = ""
        edit_shape_list.Text = ""
        Copy_Shape_List.Text = ""

    End Sub

    ''' <summary>
    ''' Only Enabled is reset here; TopMost is left as it is.
    ''' </summary>
    Private Sub Modify_Shapes_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' ENABLE MAIN FORM WHEN THIS FORM IS CLOSED'
        MAD_Propz.Enabled = True
    End Sub

    Private Sub Translate_Shape_List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Translate_Shape_List.SelectedIndexChanged

        ' DECLARE LOCAL VARIABLS
        Dim num As Integer
        num = 0

        ' IF USER SELECTS CHOOSE SHAPE FROM CHART OPTION THEN OPEN MAIN MENU AND GET USER INPUT
        If Translate_Shape_List.Text = "Choose shape from chart" Then
            Call clear_stress_strain_plots()
            ' This form is disabled and sent back while the main form is enabled and brought
            ' forward, so the next input goes to the chart. The waiting flag is set only after the
            ' chart is enlarged.
            Me.Enabled = False
            Me.SendToBack()
            MAD_Propz.Enabled = True
            MAD_Propz.BringToFront()
            Call make_chart_big()
            waiting_for_shape_selection = True
        End If


    End Sub

    Private Sub Rotate_Shape_List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rotate_Shape_List.SelectedIndexChanged

        ' DECLARE LOCAL VARIABES
        Dim num As Integer
        num = 0

        ' IF USER SELECTS CHOOSE SHAPE FROM CHART OPTION THEN OPEN MAIN MENU AND GET USER INPUT
        If Rotate_Shape_List.Text = "Choose shape from chart" Then
            Call clear_stress_strain_plots()
            Me.Enabled = False
            Me.SendToBack()
            MAD_Propz.Enabled = True
            MAD_Propz.BringToFront()
            Call make_chart_big()
            waiting_for_shape_selection = True
        End If

    End Sub


    ' ENSURE THAT EACH LIST IS EMPTY WHEN  USER BEGINS OPERATION ON EACH TAB'
    Private Sub Modify_Tab_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles Modify_Tab.Selected

        ' Tabs are matched by their Name string, so renaming a tab page in the designer stops its
        ' list from being cleared here.
        If e.TabPage.Name = "Translate_Tab" Then

            Translate_Shape_List.Text = Nothing

        End If
        If e.TabPage.Name = "Rotate_Tab" Then

            Rotate_Shape_List.Text = Nothing

        End If
        If e.TabPage.Name = "Flip_Tab" Then

            Flip_Shape_List.Text = Nothing

        End If
        If e.TabPage.Name = "Copy_Tab" Then

            Copy_Shape_List.Text = Nothing

        End If
        If e.TabPage.Name = "Edit_Tab" Then

            edit_shape_list.Text = Nothing

        End If

    End Sub


    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        ' DECLARE LOCAL VARIABLES
        Dim dx As Double
        Dim dy As Double
        Dim shape_name As String
        Dim ctl As Object

        ' ENSURE THAT OBJECTS DO NOT HAVE NUMERS EXCEEDING 1e10'
        For Each ctl In Translate_Tab.Controls
            If (TypeName(ctl) = "TextBox" _
                            Or (TypeName(ctl) = "ComboBox" And ctl.Name <> "Translate_Shape_List" And ctl.Name <> "shape_name")) _
                            AndAlso IsNumeric(ctl.text) _
                            AndAlso (ctl.text > 1e10 Or ctl.text < -1e10) Then
                MsgBox("Please do not enter numbers greater than 1e10 or less than -1e10", MsgBoxStyle.Exclamation)
                ctl.focus()
                Exit Sub

            End If

        Next ctl

        ' ENSURE THAT USER INPUT IS CORRECTLY TYPED'
        If IsNumeric(translate_x.Text) = False Then
            MsgBox("dx must be a number.", MsgBoxStyle.Exclamation)
            translate_x.Focus()
            Exit Sub
        End If

        If IsNumeric(translate_y.Text) = False Then
            MsgBox("dy must be a number.", MsgBoxStyle.Exclamation)
            translate_y.Focus()
            Exit Sub
        End If

        If translate_x.Text = "" Then
            MsgBox("Please enter a value for dx or choose 2 points from chart.", MsgBoxStyle.Exclamation)
            translate_x.Focus()
            Exit Sub
        End If

        If translate_y.Text = "" Then
            MsgBox("Please enter a value for dy or choose 2 points from chart.", MsgBoxStyle.Exclamation)
            translate_y.Focus()
            Exit Sub
        End If

        If Translate_Shape_List.Text = "" Then
            MsgBox("Please choose a shape(s) to translate.", MsgBoxStyle.Exclamation)
            Translate_Shape_List.Focus()
            Exit Sub
        End If


        ' dx and dy are read only after every check above has passed.
        dx = Val(translate_x.Text)
        dy = Val(translate_y.Text)

        ' CLEAR PRE-EXISTING LOADS AND CHART FILLS
        Call clear_all_loads()
        ' clear_fill is called only when a fill is shown.
        If fill_toggle = True Then Call clear_fill()

        ' The single-shape path is taken for any text other than this exact string. The string
        ' must match the item added in Load and again in copy_ok.
        If Translate_Shape_List.Text <> "Translate all shapes" Then

            ' IF SINGLE SHAPE IS TO BE TRANSFORMED THEN DO SO, ELSE TRANSLATE ALL SHAPES
            shape_name = Translate_Shape_List.Text
            Call translate_shape(shape_name, dx, dy)

        Else

            Call translate_all_shapes(dx, dy)

        End If


    End Sub
    ''' <summary>
    ''' The only item in this list is the chart prompt, so any change of selection starts the
    ''' two-point pick, and no text test is made as in rotate_x.
    ''' </summary>
    Private Sub translate_x_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles translate_x.SelectedIndexChanged

        ' OPEN MAIN MENU AND OBTAIN USER INPUT
        Call clear_stress_strain_plots()
        MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()
        MAD_Propz.BringToFront()
        Call make_shape_markers_big()
        Call make_chart_big()
        waiting_for_first_distance_point = True


    End Sub

    Private Sub translate_y_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles translate_y.SelectedIndexChanged

        ' OPEN MAIN MENU AND OBTAIN USER INPUT
        Call clear_stress_strain_plots()
        MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()
        MAD_Propz.BringToFront()
        Call make_shape_markers_big()
        Call make_chart_big()
        ' translate_x and translate_y start the same two-point pick.
        waiting_for_first_distance_point = True

    End Sub

    Private Sub rotate_x_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rotate_x.SelectedIndexChanged

        ' IF USER SELECTS CHOOSE FROM CHART OPTION THEN OPEN MAIN MENU
        If rotate_x.Text = "Choose chart point" Then
            Call clear_stress_strain_plots()
            MAD_Propz.Enabled = True
            Me.Enabled = False
            Me.SendToBack()
            MAD_Propz.BringToFront()
            Call make_shape_markers_big()
            Call make_chart_big()
            ' rotate_x and rotate_y set the same flag, so either field starts the same
            ' single-point pick.
            waiting_for_shape_x_y_point = True
        End If

    End Sub

    Private Sub rotate_y_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rotate_y.SelectedIndexChanged
        ' IF USER SELECTS CHOOSE FROM CHART OPTION THEN OPEN MAIN MENU
        If rotate_y.Text = "Choose chart point" Then
            Call clear_stress_strain_plots()

            MAD_Propz.Enabled = True
            Me.Enabled = False
            Me.SendToBack()
            MAD_Propz.BringToFront()
            Call make_shape_markers_big()
            Call make_chart_big()
            waiting_for_shape_x_y_point = True
        End If
    End Sub

    Private Sub rotate_theta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rotate_theta.SelectedIndexChanged

        ' OPEN THE MAIN MENU AND OBTAIN USER INPUT
        Call clear_stress_strain_plots()
        Me.Enabled = False
        Me.SendToBack()
        MAD_Propz.Enabled = True
        Call make_shape_markers_big()
        Call make_chart_big()
        ' The item text asks for three chart points, and this flag starts that pick for the angle.
        waiting_for_first_angle_point = True


    End Sub

    Private Sub rotate_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rotate_ok.Click

        ' DECLARE LOCAL VARIABLES
        Dim rotation_orientation As Integer
        Dim x_rot As Double
        Dim y_rot As Double
        Dim theta As Double
        Dim shape_name As String

        ' ENSURE THAT USER INPUT IS ENTERED CORRECTLY
        If IsNumeric(rotate_x.Text) = False Then
            MsgBox("x must be a number.", MsgBoxStyle.Exclamation)
            rotate_x.Focus()
            Exit Sub
        End If

        If IsNumeric(rotate_y.Text) = False Then
            MsgBox("y must be a number.", MsgBoxStyle.Exclamation)
            rotate_y.Focus()
            Exit Sub
        End If

        If rotate_x.Text = "" Then
            MsgBox("Please enter a value for x.", MsgBoxStyle.Exclamation)
            rotate_x.Focus()
            Exit Sub
        End If

        If rotate_y.Text = "" Then
            MsgBox("Please enter a value for y.", MsgBoxStyle.Exclamation)
            rotate_y.Focus()
            Exit Sub
        End If

        ' And evaluates every part, so Val also runs on non-numeric text; Val gives 0 there rather
        ' than failing, and IsNumeric decides the result. Both ends are allowed, so 360 and -360
        ' pass.
        If (IsNumeric(rotate_theta.Text) And Val(rotate_theta.Text) >= -360 And Val(rotate_theta.Text) <= 360) = False Then
            MsgBox("Theta must be a angle (in degrees) between -360 and 360.", MsgBoxStyle.Exclamation)
            rotate_theta.Focus()
            Exit Sub
        End If

        If rotate_orient.Text = "" Then
            MsgBox("Please choose a rotation direction.", MsgBoxStyle.Exclamation)
            rotate_orient.Focus()
            Exit Sub
        End If

        If Rotate_Shape_List.Text = "" Then
            MsgBox("Please choose a shape(s) to rotate.", MsgBoxStyle.Exclamation)
            Rotate_Shape_List.Focus()
            Exit Sub
        End If

        ' The centre and angle are read only after all the fields have been validated.
        x_rot = Val(rotate_x.Text)
        y_rot = Val(rotate_y.Text)
        theta = Val(rotate_theta.Text)


        ' rotate_orient is a DropDownList with two items and empty text is rejected above, so any
        ' text other than clockwise means counter clockwise. Clockwise gives -1 and counter
        ' clockwise gives +1.
        If rotate_orient.Text = "clockwise" Then
            rotation_orientation = -1
        Else
            rotation_orientation = 1
        End If

        ' CLEAR PRE-EXISTING LOADS AND CHART FILLS
        Call clear_all_loads()
        If fill_toggle = True Then Call clear_fill()

        ' When this text is "Rotate all shapes", shape_name is not used.
        shape_name = Rotate_Shape_List.Text

        ' IF SINGLE SHAPE IS TO BE TRANSFORMED THEN DO SO, ELSE ROTATE ALL SHAPES
        If Rotate_Shape_List.Text <> "Rotate all shapes" Then
            Call rotate_shape(shape_name, x_rot, y_rot, theta, rotation_orientation)
        Else

            Call rotate_all_shapes(x_rot, y_rot, theta, rotation_orientation)

        End If


    End Sub

    Private Sub Flip_Shape_List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Flip_Shape_List.SelectedIndexChanged
        ' IF USER SELECTS CHOOSE FROM CHART OPTION THEN OPEN MAIN MENU
        Dim num As Integer
        num = 0
        If Flip_Shape_List.Text = "Choose shape from chart" Then
            ' The flip list uses the same chart-pick sequence as the translate and rotate lists.
            Call clear_stress_strain_plots()
            Me.Enabled = False
            Me.SendToBack()
            MAD_Propz.Enabled = True
            MAD_Propz.BringToFront()
            Call make_chart_big()
            waiting_for_shape_selection = True
        End If
    End Sub

    Private Sub flip_x_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flip_x.SelectedIndexChanged
        ' IF USER SELECTS CHOOSE FROM CHART OPTION THEN OPEN MAIN MENU
        If flip_x.Text = "Choose chart point" Then
            Call clear_stress_strain_plots()
            MAD_Propz.Enabled = True
            Me.Enabled = False
            Me.SendToBack()
            MAD_Propz.BringToFront()
            Call make_shape_markers_big()
            Call make_chart_big()
            ' flip_x and flip_y set the same flag as the rotation centre fields.
            waiting_for_shape_x_y_point = True
        End If
    End Sub

    Private Sub flip_y_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flip_y.SelectedIndexChanged
        ' IF USER SELECTS CHOOSE FROM CHART OPTION THEN OPEN MAIN MENU
        If flip_y.Text = "Choose chart point" Then
            Call clear_stress_strain_plots()
            MAD_Propz.Enabled = True
            Me.Enabled = False
            Me.SendToBack()
            MAD_Propz.BringToFront()
            Call make_shape_markers_big()
            Call make_chart_big()
            waiting_for_shape_x_y_point = True
        End If
    End Sub

    Private Sub flip_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flip_ok.Click
        Dim x_flip As Double
        Dim y_flip As Double
        Dim orientation As String
        Dim shape_name As String

        ' ENSURE THAT USER INPUT IS ENTERED CORRECTLY
        If IsNumeric(flip_x.Text) = False Then
            MsgBox("x must be a number.", MsgBoxStyle.Exclamation)
            flip_x.Focus()
            Exit Sub
        End If

        If IsNumeric(flip_y.Text) = False Then
            MsgBox("y must be a number.", MsgBoxStyle.Exclamation)
            flip_y.Focus()
            Exit Sub
        End If

        If flip_x.Text = "" Then
            MsgBox("Please enter a value for x.", MsgBoxStyle.Exclamation)
            flip_x.Focus()
            Exit Sub
        End If

        If flip_y.Text = "" Then
            MsgBox("Please enter a value for y.", MsgBoxStyle.Exclamation)
            flip_y.Focus()
            Exit Sub
        End If

        If flip_plane.Text = "" Then
            MsgBox("Please choose an orientation for the flip plane.", MsgBoxStyle.Exclamation)
            flip_plane.Focus()
            Exit Sub
        End If

        If Flip_Shape_List.Text = "" Then
            MsgBox("Please choose a shape(s) to flip.", MsgBoxStyle.Exclamation)
            Flip_Shape_List.Focus()
            Exit Sub
        End If

        x_flip = Val(flip_x.Text)
        y_flip = Val(flip_y.Text)
        ' The list text "Horizontal" or "Vertical" is passed to flip_shape as it stands, so
        ' renaming an item in the designer changes what flip_shape receives.
        orientation = flip_plane.Text

        ' CLEAR PRE-EXISTING LOADS AND CHART FILL'
        Call clear_all_loads()
        If fill_toggle = True Then Call clear_fill()
        ' When this text is "Flip all shapes", shape_name is not used.
        shape_name = Flip_Shape_List.Text

        ' IF SINGLE SHAPE IS TO BE TRANSFORMED THEN DO SO, ELSE FLIP ALL SHAPES
        If Flip_Shape_List.Text <> "Flip all shapes" Then
            Call flip_shape(shape_name, x_flip, y_flip, orientation)
        Else

            Call flip_all_shapes(x_flip, y_flip, orientation)

        End If


    End Sub

    Private Sub edit_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edit_ok.Click

        ' DECLARE LOCAL VARIABLES
        Dim shape_name As String

        ' The list text is passed to edit_shape as it stands.
        shape_name = edit_shape_list.Text

        ' OPEN MAIN MENU AND DISPLAY SHAPE TO BE EDITED AS WELL AS LIST OF POINTS FOR EDITING'
        ' Hide does not raise FormClosed, so MAD_Propz.Enabled is not set back to True on this
        ' path.
        Me.Hide()
        Call edit_shape(shape_name)


    End Sub

    Private Sub edit_shape_list_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edit_shape_list.SelectedIndexChanged
        ' IF USER SELECTS CHOOSE FROM CHART OPTION THEN OPEN MAIN MENU
        Dim num As Integer
        num = 0
        If edit_shape_list.Text = "Choose shape from chart" Then
            Call clear_stress_strain_plots()
            Me.Enabled = False
            Me.SendToBack()
            MAD_Propz.Enabled = True
            MAD_Propz.BringToFront()
            Call make_chart_big()
            waiting_for_shape_selection = True
        End If
    End Sub

    Private Sub Copy_Shape_List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copy_Shape_List.SelectedIndexChanged
        ' IF USER SELECTS CHOOSE FROM CHART OPTION THEN OPEN MAIN MENU
        Dim num As Integer
        num = 0
        ' The copy list uses the same chart-pick sequence as the other lists.
        If Copy_Shape_List.Text = "Choose shape from chart" Then
            Call clear_stress_strain_plots()
            Me.Enabled = False
            Me.SendToBack()
            MAD_Propz.Enabled = True
            MAD_Propz.BringToFront()
            Call make_chart_big()
            waiting_for_shape_selection = True
        End If
    End Sub


    Private Sub copy_x_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copy_x.SelectedIndexChanged
        ' OPEN MAIN MENU AND OBTAIN USER INPUT
        Call clear_stress_strain_plots()
        MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()
        MAD_Propz.BringToFront()
        Call make_shape_markers_big()
        Call make_chart_big()
        ' copy_x and copy_y start the same two-point pick as the translate fields.
        waiting_for_first_distance_point = True
    End Sub

    Private Sub copy_y_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copy_y.SelectedIndexChanged
        ' OPEN MAIN MENU AND OBTAIN USER INPUT
        Call clear_stress_strain_plots()

        MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()
        MAD_Propz.BringToFront()
        Call make_shape_markers_big()
        Call make_chart_big()

        waiting_for_first_distance_point = True
    End Sub

    Private Sub copy_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copy_ok.Click
        Dim dx As Double
        Dim dy As Double
        Dim num As Integer
        Dim ctl As Object

        ' ENSURE THAT USER INPUT IS ENTERED CORRECTLY'
        For Each ctl In Copy_Tab.Controls
            If (TypeName(ctl) = "TextBox" _
                            Or (TypeName(ctl) = "ComboBox" And ctl.Name <> "color_list" And ctl.Name <> "copy_name")) _
                            AndAlso IsNumeric(ctl.text) _
                            AndAlso (ctl.text > 1e10 Or ctl.text < -1e10) Then
                MsgBox("Please do not enter numbers greater than 1e10 or less than -1e10", MsgBoxStyle.Exclamation)
                ctl.focus()
                Exit Sub

            End If

        Next ctl

        If IsNumeric(copy_x.Text) = False Then
            MsgBox("dx must be a number.", MsgBoxStyle.Exclamation)
            copy_x.Focus()
            Exit Sub
        End If

        If IsNumeric(copy_y.Text) = False Then
            MsgBox("dy must be a number.", MsgBoxStyle.Exclamation)
            copy_y.Focus()
            Exit Sub
        End If

        If copy_x.Text = "" Then
            MsgBox("Please enter a value for dx or choose 2 points from chart.", MsgBoxStyle.Exclamation)
            copy_x.Focus()
            Exit Sub
        End If

        If copy_y.Text = "" Then
            MsgBox("Please enter a value for dy or choose 2 points from chart.", MsgBoxStyle.Exclamation)
            copy_y.Focus()
            Exit Sub
        End If

        If Copy_Shape_List.Text = "" Then
            MsgBox("Please choose a shape(s) to copy.", MsgBoxStyle.Exclamation)
            Copy_Shape_List.Focus()
            Exit Sub
        End If

        ' Empty names are rejected before the uniqueness loop runs.
        If copy_name.Text = "" Then
            MsgBox("Please choose a name for the shape copy.", MsgBoxStyle.Exclamation)
            copy_name.Focus()
            Exit Sub
        End If


        ' ENSURE THAT USER SELECTS A UNIQUE NAME FOR COPIED SHAPE'
        For num = 1 To num_shapes
            ' The copy name is compared with every existing shape name. On a clash the box is
            ' cleared and nothing is copied.
            If shape_names(num) = copy_name.Text Then
                MsgBox("Please choose a unique name for this shape.", MsgBoxStyle.Exclamation)
                copy_name.Text = ""
                copy_name.Focus()
                Exit Sub
            End If
        Next num

        dx = Val(copy_x.Text)
        dy = Val(copy_y.Text)

        ' CLEAR PRE-EXISTING LOADS AND CHART FILL'
        Call clear_all_loads()
        If fill_toggle = True Then Call clear_fill()

        ' The copy list has no "all" item, so one named shape is copied at a time.
        Call copy_shape(Copy_Shape_List.Text, dx, dy, copy_name.Text)


        ' UPDATE LISTS TO INCLUDE COPIED SHAPE'
        Translate_Shape_List.Items.Clear()
        Rotate_Shape_List.Items.Clear()
        Flip_Shape_List.Items.Clear()
        edit_shape_list.Items.Clear()
        Copy_Shape_List.Items.Clear()

        ' FILL LISTS WITH NAMES OF SHAPES
        For num = 1 To num_shapes
            Translate_Shape_List.Items.Add(shape_names(num))
            Rotate_Shape_List.Items.Add(shape_names(num))
            Flip_Shape_List.Items.Add(shape_names(num))
            edit_shape_list.Items.Add(shape_names(num))
            Copy_Shape_List.Items.Add(shape_names(num))
        Next num

        ' CREATE OPTION OF SELECTING SHAPE FROM THE CHART FOR EACH LIST
        edit_shape_list.Items.Add("Choose shape from chart")
        Translate_Shape_List.Items.Add("Choose shape from chart")
        Translate_Shape_List.Items.Add("Translate all shapes")
        Rotate_Shape_List.Items.Add("Choose shape from chart")
        Rotate_Shape_List.Items.Add("Rotate all shapes")
        Flip_Shape_List.Items.Add("Choose shape from chart")
        Flip_Shape_List.Items.Add("Flip all shapes")
        Copy_Shape_List.Items.Add("Choose shape from chart")

        ' ENSURE THAT LISTS ARE EMPTY AT START OF OPERATION'
        Translate_Shape_List.Text = ""
        Rotate_Shape_List.Text = ""
        Flip_Shape_List.Text = ""
        edit_shape_list.Text = ""
        Copy_Shape_List.Text = ""

    End Sub
End Class
