Public Class p_bar

    Private Sub p_bar_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres itself on load using MAD_Propz.centerForm.
        Me.Location = MAD_Propz.centerForm(Me)
    End Sub

End Class
