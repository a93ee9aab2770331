''' <summary>
''' Pop-up form that disables MAD_Propz while open, places itself over that form's Toggles control,
''' and sends its two buttons' clicks to Chart_Operations to toggle section and shape centroids;
''' closing it re-enables MAD_Propz.
''' </summary>
Public Class Centroid_Toggles

    Private Sub Centroid_Toggles_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        My.Forms.MAD_Propz.Enabled = False
        My.Forms.MAD_Propz.TopMost = True
        Me.TopMost = True

        ' Screen coordinates of the Toggles control's top-left corner, so this form opens directly
        ' over it.
        Dim loc As Point = My.Forms.MAD_Propz.Toggles.PointToScreen(New Point(0, 0))

        Me.Location = loc
    End Sub

    Private Sub Centroid_Toggles_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Undoes the disabling done in Load.
        My.Forms.MAD_Propz.Enabled = True
    End Sub

    Private Sub Section_Centroid_Toggle_Click(sender As Object, e As EventArgs) Handles Section_Centroid_Toggle.Click
        Chart_Operations.toggle_centroid()
    End Sub

    Private Sub Shape_Centroid_Toggle_Click(sender As Object, e As EventArgs) Handles Shape_Centroid_Toggle.Click
        Chart_Operations.toggle_shape_centroids()
    End Sub

End Class
