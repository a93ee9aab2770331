''' <summary>
''' Confirms and performs deletion of one shape or the whole section; the main form stays disabled
''' while this dialog is open.
''' </summary>
Public Class Delete_Shapes
    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click

        ' Empty text means nothing is picked yet, so the user is sent back to the list instead of
        ' being asked to confirm.
        If Shape_List.Text = "" Then
            MsgBox("Please choose a shape to delete from the section.", MsgBoxStyle.Exclamation)
            Me.Shape_List.Focus()
            Exit Sub
        End If
        Dim answer As DialogResult

        ' This text must match the last entry added in Delete_Shapes_Load and in the rebuild
        ' below, or it is treated as a shape name.
        If Shape_List.Text = "DELETE ALL SHAPES" Then
            answer = MessageBox.Show("Are you sure you wish to delete the entire section?", "Confirm Deletion", MessageBoxButtons.YesNo)
            If answer = DialogResult.No Then                'If "no" was selected
                Shape_List.Text = Nothing
            ElseIf answer = DialogResult.Yes Then           'If "yes" was selected
                clear_all_loads()                           'Clear and applied or shape-specific loads
                delete_section()                            'Delete the entire section's shapes and data structures
                Me.Close()                                  'Close the form
            End If

        Else
            'Else, a single shape was asked to be deleted...
            answer = MessageBox.Show("Are you sure you wish to delete shape '" & Shape_List.Text & "' from the section?", "Confirm Deletion", MessageBoxButtons.YesNo)
            If answer = DialogResult.No Then                  'If "no" was selected
                Shape_List.Text = Nothing
            ElseIf answer = DialogResult.Yes Then             'If "yes" was selected
                clear_all_loads()                             'Clear and applied or shape-specific loads
                delete_shape(Shape_List.Text)                 'Delete that shape from the shape arrays
                ' With no shapes left there is nothing to list, so the form closes.
                If num_shapes = 0 Then
                    Me.Close()                                'Close the form
                Else
                    ' The list is rebuilt from shape_names, indexed 1 to num_shapes, with the two
                    ' command entries last, as in Delete_Shapes_Load.
                    Shape_List.Items.Clear()
                    For i As Integer = 1 To num_shapes
                        Shape_List.Items.Add(shape_names(i))  'Update the shape list without the shape just deleted
                    Next
                    Shape_List.Items.Add("Choose shape from chart")
                    Shape_List.Items.Add("DELETE ALL SHAPES")
                End If
            End If

        End If


    End Sub

    ''' <summary>
    ''' Every way of closing passes through here, so the main form disabled in Delete_Shapes_Load is
    ''' always re-enabled.
    ''' </summary>
    Private Sub Delete_Shapes_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MAD_Propz.Enabled = True                        'Re-enable the main form
    End Sub

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close() 'Close the form
    End Sub

    Private Sub Delete_Shapes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        MAD_Propz.Enabled = False           'Disable the main form
        MAD_Propz.TopMost = True            'Make sure that the main form stays on top of other windows
        Me.TopMost = True                   ''Make sure that this form stays on top of other windows
        Me.TopMost = True
        Dim pos As Point = MAD_Propz.Toolbox.PointToScreen(New Point(0, 0))
        'Bring up the form just to the left and several pixels below the upper left corner of the toolbox on the main form.
        pos.X = pos.X - (0.14 * Me.Width)
        pos.Y = pos.Y + (0.12 * Me.Height)

        Me.Location = pos
        For i = 1 To num_shapes
            Shape_List.Items.Add(shape_names(i))
        Next
        Shape_List.Items.Add("Choose shape from chart")
        Shape_List.Items.Add("DELETE ALL SHAPES")

    End Sub

    Private Sub Shape_List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Shape_List.SelectedIndexChanged
        Dim i As Integer
        ' This form is disabled and sent back so a shape can be clicked on the main form's chart;
        ' waiting_for_shape_selection is set only after the chart is enlarged.
        If Shape_List.Text = "Choose shape from chart" Then
            'clear old points from stress plot
            clear_stress_strain_plots()
            Me.Enabled = False
            Me.SendToBack()
            MAD_Propz.Enabled = True ' Enable the main form
            MAD_Propz.BringToFront()
            make_chart_big()
            waiting_for_shape_selection = True
        End If

    End Sub
End Class
