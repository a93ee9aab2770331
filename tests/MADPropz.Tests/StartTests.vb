Public Class StartTests

    <Fact>
    Public Sub Start_shows_the_main_form_with_its_chart_series_and_intro()
        Harness.Fresh()
        ' A new default instance, as My.Forms makes it at start; showing it runs its Load.
        MAD_Propz.My.MyProject.Forms.MAD_Propz = Nothing
        Dim f As MAD_Propz.MAD_Propz = MAD_Propz.My.MyProject.Forms.MAD_Propz
        f.Show()
        Application.DoEvents()
        Assert.True(f.Visible)
        Assert.NotNull(f.Chart.Series.FindByName("coord_sys"))
        Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(o) TypeOf o Is MAD_Propz.Intro__Form)
        Harness.Main()
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(o) TypeOf o Is MAD_Propz.Intro__Form)
    End Sub

End Class
