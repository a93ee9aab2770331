' Handles the shear center button by focusing the chart, then showing an exclamation message box
' when fewer than two application forms are open.
Imports System.Math, System.Double
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class MAD_Propz
    Inherits System.Windows.Forms.Form

#Region " NONSTANDARD RIBS "

    Private Sub Shear_center_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Shear_center.Click

        Chart.Focus() 'making sure that the code gets to the right place

        ' With only one form open the message shows and the handler exits; with two or more it
        ' returns without doing anything else.
        If My.Application.OpenForms.Count < 2 Then
            MsgBox("Coming soon, please visit www.vendor.example for details.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

    End Sub

#End Region

End Class
