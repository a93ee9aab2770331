<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Distance_Query
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.dist_y1 = New System.Windows.Forms.TextBox
        Me.dist_x1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dist_y2 = New System.Windows.Forms.TextBox
        Me.dist_x2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.dist_lbl4 = New System.Windows.Forms.Label
        Me.dist_lbl3 = New System.Windows.Forms.Label
        Me.dist_lbl2 = New System.Windows.Forms.Label
        Me.dist_lbl1 = New System.Windows.Forms.Label
        Me.dist_delta_y = New System.Windows.Forms.TextBox
        Me.dist_delta_x = New System.Windows.Forms.TextBox
        Me.dist_distance = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.dist_lbl7 = New System.Windows.Forms.Label
        Me.dist_lbl5 = New System.Windows.Forms.Label
        Me.dist_lbl6 = New System.Windows.Forms.Label
        Me.cancel = New System.Windows.Forms.Button
        Me.New_Distance_Points = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(19, 60)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 17)
        Me.Label9.TabIndex = 58
        Me.Label9.Text = "y1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(18, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 17)
        Me.Label8.TabIndex = 57
        Me.Label8.Text = "x1"
        '
        'dist_y1
        '
        Me.dist_y1.Enabled = False
        Me.dist_y1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dist_y1.Location = New System.Drawing.Point(43, 57)
        Me.dist_y1.Name = "dist_y1"
        Me.dist_y1.Size = New System.Drawing.Size(100, 22)
        Me.dist_y1.TabIndex = 56
        '
        'dist_x1
        '
        Me.dist_x1.Enabled = False
        Me.dist_x1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dist_x1.Location = New System.Drawing.Point(43, 27)
        Me.dist_x1.Name = "dist_x1"
        Me.dist_x1.Size = New System.Drawing.Size(100, 22)
        Me.dist_x1.TabIndex = 55
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(197, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 17)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "y2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(197, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 17)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "x2"
        '
        'dist_y2
        '
        Me.dist_y2.Enabled = False
        Me.dist_y2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dist_y2.Location = New System.Drawing.Point(223, 57)
        Me.dist_y2.Name = "dist_y2"
        Me.dist_y2.Size = New System.Drawing.Size(100, 22)
        Me.dist_y2.TabIndex = 60
        '
        'dist_x2
        '
        Me.dist_x2.Enabled = False
        Me.dist_x2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dist_x2.Location = New System.Drawing.Point(223, 27)
        Me.dist_x2.Name = "dist_x2"
        Me.dist_x2.Size = New System.Drawing.Size(100, 22)
        Me.dist_x2.TabIndex = 59
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(73, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Point 1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(261, -1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 64
        Me.Label4.Text = "Point 2"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dist_lbl4)
        Me.GroupBox1.Controls.Add(Me.dist_lbl3)
        Me.GroupBox1.Controls.Add(Me.dist_lbl2)
        Me.GroupBox1.Controls.Add(Me.dist_lbl1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dist_y2)
        Me.GroupBox1.Controls.Add(Me.dist_x2)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.dist_y1)
        Me.GroupBox1.Controls.Add(Me.dist_x1)
        Me.GroupBox1.Location = New System.Drawing.Point(23, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(369, 98)
        Me.GroupBox1.TabIndex = 65
        Me.GroupBox1.TabStop = False
        '
        'dist_lbl4
        '
        Me.dist_lbl4.AutoSize = True
        Me.dist_lbl4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dist_lbl4.Location = New System.Drawing.Point(325, 61)
        Me.dist_lbl4.Name = "dist_lbl4"
        Me.dist_lbl4.Size = New System.Drawing.Size(23, 14)
        Me.dist_lbl4.TabIndex = 68
        Me.dist_lbl4.Text = "mm"
        '
        'dist_lbl3
        '
        Me.dist_lbl3.AutoSize = True
        Me.dist_lbl3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dist_lbl3.Location = New System.Drawing.Point(325, 31)
        Me.dist_lbl3.Name = "dist_lbl3"
        Me.dist_lbl3.Size = New System.Drawing.Size(23, 14)
        Me.dist_lbl3.TabIndex = 67
        Me.dist_lbl3.Text = "mm"
        '
        'dist_lbl2
        '
        Me.dist_lbl2.AutoSize = True
        Me.dist_lbl2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dist_lbl2.Location = New System.Drawing.Point(145, 61)
        Me.dist_lbl2.Name = "dist_lbl2"
        Me.dist_lbl2.Size = New System.Drawing.Size(23, 14)
        Me.dist_lbl2.TabIndex = 66
        Me.dist_lbl2.Text = "mm"
        '
        'dist_lbl1
        '
        Me.dist_lbl1.AutoSize = True
        Me.dist_lbl1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dist_lbl1.Location = New System.Drawing.Point(145, 31)
        Me.dist_lbl1.Name = "dist_lbl1"
        Me.dist_lbl1.Size = New System.Drawing.Size(23, 14)
        Me.dist_lbl1.TabIndex = 65
        Me.dist_lbl1.Text = "mm"
        '
        'dist_delta_y
        '
        Me.dist_delta_y.Enabled = False
        Me.dist_delta_y.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dist_delta_y.Location = New System.Drawing.Point(159, 160)
        Me.dist_delta_y.Name = "dist_delta_y"
        Me.dist_delta_y.Size = New System.Drawing.Size(100, 22)
        Me.dist_delta_y.TabIndex = 66
        '
        'dist_delta_x
        '
        Me.dist_delta_x.Enabled = False
        Me.dist_delta_x.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dist_delta_x.Location = New System.Drawing.Point(159, 130)
        Me.dist_delta_x.Name = "dist_delta_x"
        Me.dist_delta_x.Size = New System.Drawing.Size(100, 22)
        Me.dist_delta_x.TabIndex = 65
        '
        'dist_distance
        '
        Me.dist_distance.Enabled = False
        Me.dist_distance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dist_distance.Location = New System.Drawing.Point(159, 192)
        Me.dist_distance.Name = "dist_distance"
        Me.dist_distance.Size = New System.Drawing.Size(100, 22)
        Me.dist_distance.TabIndex = 67
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(83, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 17)
        Me.Label5.TabIndex = 65
        Me.Label5.Text = "x distance"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(82, 163)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 17)
        Me.Label6.TabIndex = 68
        Me.Label6.Text = "y distance"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(63, 195)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 17)
        Me.Label7.TabIndex = 69
        Me.Label7.Text = "total distance"
        '
        'dist_lbl7
        '
        Me.dist_lbl7.AutoSize = True
        Me.dist_lbl7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dist_lbl7.Location = New System.Drawing.Point(261, 165)
        Me.dist_lbl7.Name = "dist_lbl7"
        Me.dist_lbl7.Size = New System.Drawing.Size(23, 14)
        Me.dist_lbl7.TabIndex = 70
        Me.dist_lbl7.Text = "mm"
        '
        'dist_lbl5
        '
        Me.dist_lbl5.AutoSize = True
        Me.dist_lbl5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dist_lbl5.Location = New System.Drawing.Point(261, 135)
        Me.dist_lbl5.Name = "dist_lbl5"
        Me.dist_lbl5.Size = New System.Drawing.Size(23, 14)
        Me.dist_lbl5.TabIndex = 69
        Me.dist_lbl5.Text = "mm"
        '
        'dist_lbl6
        '
        Me.dist_lbl6.AutoSize = True
        Me.dist_lbl6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dist_lbl6.Location = New System.Drawing.Point(260, 196)
        Me.dist_lbl6.Name = "dist_lbl6"
        Me.dist_lbl6.Size = New System.Drawing.Size(23, 14)
        Me.dist_lbl6.TabIndex = 71
        Me.dist_lbl6.Text = "mm"
        '
        'cancel
        '
        Me.cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancel.Location = New System.Drawing.Point(174, 282)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(76, 28)
        Me.cancel.TabIndex = 72
        Me.cancel.Text = "CANCEL"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'New_Distance_Points
        '
        Me.New_Distance_Points.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.New_Distance_Points.Location = New System.Drawing.Point(127, 238)
        Me.New_Distance_Points.Name = "New_Distance_Points"
        Me.New_Distance_Points.Size = New System.Drawing.Size(169, 28)
        Me.New_Distance_Points.TabIndex = 73
        Me.New_Distance_Points.Text = "SELECT NEW POINTS"
        Me.New_Distance_Points.UseVisualStyleBackColor = True
        '
        'Distance_Query
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 332)
        Me.Controls.Add(Me.New_Distance_Points)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.dist_lbl6)
        Me.Controls.Add(Me.dist_lbl7)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dist_lbl5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dist_distance)
        Me.Controls.Add(Me.dist_delta_y)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dist_delta_x)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Distance_Query"
        Me.Text = "Measure Distance between 2 points"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dist_y1 As System.Windows.Forms.TextBox
    Friend WithEvents dist_x1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dist_y2 As System.Windows.Forms.TextBox
    Friend WithEvents dist_x2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dist_delta_y As System.Windows.Forms.TextBox
    Friend WithEvents dist_delta_x As System.Windows.Forms.TextBox
    Friend WithEvents dist_distance As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dist_lbl4 As System.Windows.Forms.Label
    Friend WithEvents dist_lbl3 As System.Windows.Forms.Label
    Friend WithEvents dist_lbl2 As System.Windows.Forms.Label
    Friend WithEvents dist_lbl1 As System.Windows.Forms.Label
    Friend WithEvents dist_lbl7 As System.Windows.Forms.Label
    Friend WithEvents dist_lbl5 As System.Windows.Forms.Label
    Friend WithEvents dist_lbl6 As System.Windows.Forms.Label
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents New_Distance_Points As System.Windows.Forms.Button
End Class
