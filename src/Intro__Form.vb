''' <summary>
''' The window shown beside the main form at start; the user closes it to begin, since the main
''' form's buttons open their dialogs only while fewer than two forms are open.
''' </summary>
Public Class Intro__Form

    Private Sub Intro__Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = MAD_Propz.centerForm(Me)
    End Sub

    Private Sub Start_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Start_Button.Click
        Me.Close()
    End Sub

End Class
