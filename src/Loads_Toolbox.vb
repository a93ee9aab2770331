''' <summary>
''' Opens beside the MAD_Propz launch button, disables MAD_Propz and keeps both forms on top until
''' this form closes, then re-enables it; its buttons open the batch or single load-case form.
''' </summary>
Public Class Loads_Toolbox

    Private Sub Loads_Toolbox_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        MAD_Propz.Enabled = False
        MAD_Propz.TopMost = True
        Me.TopMost = True

        'Makes the form appear above and to the left of the button that called it
        Dim loc As Point = MAD_Propz.Loads_Toolbox_Launch.PointToScreen(New Point(0, 0))
        ' A 300x200 form shifts 3 px left and 40 px up; the fractional offsets round to whole
        ' pixels.
        loc.X = loc.X - 0.01 * Me.Width
        loc.Y = loc.Y - 0.2 * Me.Height
        Me.Location = loc
    End Sub

    Private Sub Loads_Toolbox_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Without this, MAD_Propz stays disabled after the toolbox closes.
        MAD_Propz.Enabled = True
    End Sub

    Private Sub Batch_LC_Button_Click(sender As Object, e As EventArgs) Handles Batch_LC_Button.Click
        ' Clearing TopMost lets the newly shown form appear above this one.
        Me.TopMost = False
        Batch__Loads.Show()
    End Sub

    Private Sub Single_LC_Button_Click(sender As Object, e As EventArgs) Handles Single_LC_Button.Click
        Me.TopMost = False
        Loading.Show()
    End Sub
End Class
