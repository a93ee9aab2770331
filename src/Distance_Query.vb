''' <summary>
''' A dialog that labels its seven distance fields in millimetres or inches and closes on cancel.
''' Its new-points button disables the dialog, hands input back to MAD_Propz, enlarges the shape
''' markers and chart, and raises a flag so the next pick counts as the first distance point.
''' </summary>
Public Class Distance_Query

    Private Sub Distance_Query_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Location = MAD_Propz.centerForm(Me)
        ' Any value other than "metric" falls through to inches.
        If units_toggle = "metric" Then
            dist_lbl1.Text = "mm"
            dist_lbl2.Text = "mm"
            dist_lbl3.Text = "mm"
            dist_lbl4.Text = "mm"
            dist_lbl5.Text = "mm"
            dist_lbl6.Text = "mm"
            dist_lbl7.Text = "mm"
        Else
            dist_lbl1.Text = "in"
            dist_lbl2.Text = "in"
            dist_lbl3.Text = "in"
            dist_lbl4.Text = "in"
            dist_lbl5.Text = "in"
            dist_lbl6.Text = "in"
            dist_lbl7.Text = "in"
        End If
    End Sub


    Private Sub Distance_Query_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs however the dialog closes, so MAD_Propz is always re-enabled.
        MAD_Propz.Enabled = True
    End Sub

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub New_Distance_Points_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles New_Distance_Points.Click
        Query.Enabled = False
        Query.SendToBack()
        Me.Enabled = False
        MAD_Propz.Enabled = True
        MAD_Propz.TopMost = True
        make_shape_markers_big()
        make_chart_big()
        ' Set last, once the enlarged markers and chart are ready for picking.
        waiting_for_first_distance_point = True
    End Sub



End Class
