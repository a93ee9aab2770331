Public Class Angle_Query

    Private Sub Angle_Query_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs on every close, including the title bar button, so MAD_Propz is enabled again
        ' however the dialog ends.
        My.Forms.MAD_Propz.Enabled = True
    End Sub

    Private Sub Angle_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Centre the form on the MAD_Propz form 
        Me.Location = My.Forms.MAD_Propz.centerForm(Me)

        ' set the units to be used in dimension queries dependent on the unit system being used
        If units_toggle = "metric" Then
            ' All six labels share one unit for the x and y of the three points; the angle stays
            ' in degrees.
            Me.angle_lbl1.Text = "mm"
            Me.angle_lbl2.Text = "mm"
            Me.angle_lbl3.Text = "mm"
            Me.angle_lbl4.Text = "mm"
            Me.angle_lbl5.Text = "mm"
            Me.angle_lbl6.Text = "mm"
        Else
            Me.angle_lbl1.Text = "in"
            Me.angle_lbl2.Text = "in"
            Me.angle_lbl3.Text = "in"
            Me.angle_lbl4.Text = "in"
            Me.angle_lbl5.Text = "in"
            Me.angle_lbl6.Text = "in"
        End If
    End Sub

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub New_Angle_Points_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles New_Angle_Points.Click
        ' Query and this dialog are disabled, leaving MAD_Propz as the only one of the three
        ' taking input while new points are picked.
        My.Forms.Query.Enabled = False
        My.Forms.Query.SendToBack()
        Me.Enabled = False

        My.Forms.MAD_Propz.Enabled = True
        ' set as TopMost so the shape markers will be clickable when they are made big
        My.Forms.MAD_Propz.TopMost = True

        ' set waiting for first point to be true so when the shape markers are clicked on a point will be obtained
        Chart_Operations.make_shape_markers_big()
        Chart_Operations.make_chart_big()
        waiting_for_first_angle_point = True
    End Sub

End Class
