Public Class Centroid_Toggles

    Private Sub Centroid_Toggles_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        My.Forms.MAD_Propz.Enabled = False
        My.Forms.MAD_Propz.TopMost = True
        Me.TopMost = True

        Dim loc As New Point()
        ' Puts this dialog's top-left corner on the Toggles control's top-left corner, in screen
        ' coordinates.
        loc = My.Forms.MAD_Propz.Toggles.PointToScreen(New Point(0, 0))
        loc.X -= 0.0 * Me.Width
        loc.Y += 0.0 * Me.Height

        Me.Location = loc
    End Sub

    ''' <summary>
    ''' The only place the main window is re-enabled; without it that window stays disabled after
    ''' this dialog closes.
    ''' </summary>
    Private Sub Centroid_Toggles_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        My.Forms.MAD_Propz.Enabled = True
    End Sub

    Private Sub Section_Centroid_Toggle_Click(sender As Object, e As EventArgs) Handles Section_Centroid_Toggle.Click
        Chart_Operations.toggle_centroid()
    End Sub

    Private Sub Shape_Centroid_Toggle_Click(sender As Object, e As EventArgs) Handles Shape_Centroid_Toggle.Click
        Chart_Operations.toggle_shape_centroids()
    End Sub

End Class
