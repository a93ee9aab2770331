Imports MAD_Propz.Global_Variables

Public Class LoadsTests

    Private Shared Function Rect(ByVal b As String, ByVal h As String) As MAD_Propz.MAD_Propz
        Dim f = Harness.Fresh()
        f.Rect_Shape.PerformClick()
        Dim r = MAD_Propz.My.MyProject.Forms.Rectangular_Section
        r.shape_name.Text = "R1" : r.color_list.Text = "Black"
        r.shape_x1.Text = "0" : r.shape_y1.Text = "0" : r.d1.Text = b : r.d2.Text = h : r.theta.Text = "0"
        r.modulus.Text = "200" : r.shear_modulus.Text = "80" : r.nu.Text = "0.3"
        r.ok.PerformClick()
        Harness.Pump()
        Return f
    End Function

    Private Shared Function Apply(ByVal f As MAD_Propz.MAD_Propz, ByVal pz As String, ByVal mx As String, ByVal my As String, ByVal where As String, Optional ByVal x As String = "", Optional ByVal y As String = "") As MAD_Propz.Loading
        f.Loads_Toolbox_Launch.PerformClick()
        MAD_Propz.My.MyProject.Forms.Loads_Toolbox.Single_LC_Button.PerformClick()
        Dim l = MAD_Propz.My.MyProject.Forms.Loading
        l.Vx_.Text = "" : l.Vy_.Text = "" : l.Pz_.Text = pz : l.Mx_.Text = mx : l.My_.Text = my : l.Mz_.Text = ""
        l.Load_Application_Point.Text = where
        If x <> "" Then l.load_app_x.Text = x : l.load_app_y.Text = y
        l.ok.PerformClick()
        Harness.Pump()
        Return l
    End Function

    <Fact>
    Public Sub Each_load_application_counts_the_shape_points_once()
        Dim f = Rect("10", "20")
        Apply(f, "1000", "", "", "Section Centroid")
        Apply(f, "", "10000", "", "Section Centroid")
        ' One shape: its count must equal all the points made, not the sum over both applications.
        Assert.Equal(CDbl(point_index), sect_stress_points(1))
    End Sub

End Class
