Imports System.Reflection
Imports System.Windows.Forms.DataVisualization.Charting

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the program's main form as My.Forms does, and answers the message boxes that a test's
''' path raises, so that none is left waiting: each box is recorded in Said and answered with the
''' next queued answer (OK when none is queued).
''' </summary>
Public Module Harness

    Public ReadOnly Said As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Private WithEvents Watch As Timer

    ''' <summary>The main form, shown once with its Load run, with no other window open.</summary>
    Public Function Main() As MAD_Propz.MAD_Propz
        Dim f As MAD_Propz.MAD_Propz = MAD_Propz.My.MyProject.Forms.MAD_Propz
        If Watch Is Nothing Then
            Watch = New Timer With {.Interval = 50}
            Watch.Start()
        End If
        If Not f.Visible Then
            f.Show()
            Application.DoEvents()
        End If
        CloseOthers()
        f.Enabled = True
        Said.Clear()
        Answers.Clear()
        Return f
    End Function

    ''' <summary>Closes every open window but the main form, as a user would.</summary>
    Public Sub CloseOthers()
        For Each other As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not TypeOf other Is MAD_Propz.MAD_Propz Then other.Close()
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>Runs the handlers of the window's pending events.</summary>
    Public Sub Pump()
        For i As Integer = 1 To 3
            Application.DoEvents()
        Next
    End Sub

    Private Sub Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watch.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If box.GetType().Name <> "MessageBoxForm" Then Continue For
            Dim field As FieldInfo = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Said.Add(If(field Is Nothing, box.Text, CStr(field.GetValue(box))))
            box.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
        Next
    End Sub

    ''' <summary>The chart's series of the given name, or Nothing.</summary>
    Public Function SeriesOf(ByVal name As String) As Series
        Return Main().Chart.Series.FindByName(name)
    End Function

End Module
