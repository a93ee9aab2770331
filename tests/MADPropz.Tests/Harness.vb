Imports System.Reflection
Imports System.Windows.Forms.DataVisualization.Charting

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the program's main form as My.Forms does, and answers the dialogs that a test's path
''' raises, so that none is left waiting: each message box is recorded in Said and answered with
''' the next queued answer (OK when none is queued); a file or folder dialog, or an input box, gets
''' the next queued reply (a path, or the text typed) and OK, or Cancel when no reply is queued.
''' </summary>
Public Module Harness

    Public ReadOnly Said As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Public ReadOnly Replies As New Queue(Of String)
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
        Replies.Clear()
        Return f
    End Function

    ''' <summary>The main form with an empty section and no loads, reached through the program's own deletes.</summary>
    Public Function Fresh() As MAD_Propz.MAD_Propz
        Dim f As MAD_Propz.MAD_Propz = Main()
        If MAD_Propz.Global_Variables.num_shapes > 0 Then MAD_Propz.Shape_Modify.delete_section()
        MAD_Propz.Section_Stresses.clear_all_loads()
        Return f
    End Function

    ''' <summary>Closes every open window but the main form, as a user would.</summary>
    Public Sub CloseOthers()
        For Each other As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Mono's Close does nothing on a disabled form.
            If Not TypeOf other Is MAD_Propz.MAD_Propz Then other.Enabled = True : other.Close()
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
        Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not box.Modal Then Continue For
            If box.GetType().Name = "MessageBoxForm" Then
                Dim field As FieldInfo = box.GetType().GetField("msgbox_text", Hidden)
                Said.Add(If(field Is Nothing, box.Text, CStr(field.GetValue(box))))
                box.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            ElseIf box.GetType().Name = "DialogForm" Then
                If Replies.Count = 0 Then box.DialogResult = DialogResult.Cancel : Continue For
                Dim owner As Object = box.GetType().GetField("owner", Hidden).GetValue(box)
                If TypeOf owner Is FolderBrowserDialog Then
                    CType(owner, FolderBrowserDialog).SelectedPath = Replies.Dequeue()
                ElseIf TypeOf owner Is FileDialog Then
                    CType(owner, FileDialog).FileName = Replies.Dequeue()
                    ' A timer does not tick again while its handler runs: a spare one answers the
                    ' dialogs that the program's FileOk handler raises.
                    Using spare As New Timer With {.Interval = 50}
                        AddHandler spare.Tick, AddressOf Watch_Tick
                        spare.Start()
                        GetType(FileDialog).GetMethod("OnFileOk", Hidden).Invoke(owner, New Object() {New ComponentModel.CancelEventArgs})
                    End Using
                End If
                box.DialogResult = DialogResult.OK
            ElseIf box.GetType() Is GetType(Form) AndAlso box.Controls.OfType(Of TextBox)().Any() Then
                If Replies.Count = 0 Then box.DialogResult = DialogResult.Cancel : Continue For
                box.Controls.OfType(Of TextBox)().First().Text = Replies.Dequeue()
                box.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds a rectangle through its form as the user does: corner (x1, y1), d1 along x, d2 along y;
    ''' the first material of the lists, unless a modulus (and shear modulus) is typed.
    ''' </summary>
    Public Sub AddRect(ByVal name As String, ByVal x1 As String, ByVal y1 As String, ByVal d1 As String, ByVal d2 As String,
                       Optional ByVal colour As String = "Black", Optional ByVal modulus As String = Nothing, Optional ByVal shear As String = "26")
        MAD_Propz.My.MyProject.Forms.MAD_Propz.Rect_Shape.PerformClick()
        Dim r As MAD_Propz.Rectangular_Section = MAD_Propz.My.MyProject.Forms.Rectangular_Section
        r.shape_name.Text = name : r.color_list.Text = colour
        r.shape_x1.Text = x1 : r.shape_y1.Text = y1 : r.d1.Text = d1 : r.d2.Text = d2 : r.theta.Text = "0"
        If modulus Is Nothing Then
            r.modulus.SelectedIndex = 0 : r.shear_modulus.SelectedIndex = 0 : r.nu.SelectedIndex = 0
        Else
            r.modulus.Text = modulus : r.shear_modulus.Text = shear : r.nu.Text = "0.3"
        End If
        Pump()
        r.ok.PerformClick()
        Pump()
    End Sub

    ''' <summary>
    ''' Acts as the mouse on the main form's chart: the chart's own handler named (OnMouseUp,
    ''' OnMouseMove, OnMouseDoubleClick, OnMouseWheel ...) at the pixel of chart value (x, y), moved
    ''' by (dx, dy) pixels. No events are pumped after it.
    ''' </summary>
    Public Sub ChartMouse(ByVal handler As String, ByVal x As Double, ByVal y As Double, Optional ByVal button As MouseButtons = MouseButtons.Left,
                          Optional ByVal dx As Integer = 0, Optional ByVal dy As Integer = 0, Optional ByVal delta As Integer = 0)
        Dim c As Chart = MAD_Propz.My.MyProject.Forms.MAD_Propz.Chart
        Dim px As Integer = CInt(c.ChartAreas("ChartArea1").AxisX.ValueToPixelPosition(x)) + dx
        Dim py As Integer = CInt(c.ChartAreas("ChartArea1").AxisY.ValueToPixelPosition(y)) + dy
        Dim e As New MouseEventArgs(button, If(handler = "OnMouseDoubleClick", 2, 1), px, py, delta)
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>The text of the chart tooltip as last shown at a point (Mono keeps it in its tip window).</summary>
    Public Function TipText() As String
        Dim w As Object = GetType(ToolTip).GetField("tooltip_window", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(MAD_Propz.My.MyProject.Forms.MAD_Propz.Area_Tip)
        Return CType(w, Control).Text
    End Function

    ''' <summary>The chart's series of the given name, or Nothing.</summary>
    Public Function SeriesOf(ByVal name As String) As Series
        Return MAD_Propz.My.MyProject.Forms.MAD_Propz.Chart.Series.FindByName(name)
    End Function

End Module
