<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Angle_Query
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
        Me.New_Angle_Points = New System.Windows.Forms.Button()
        Me.cancel = New System.Windows.Forms.Button()
        Me.dist_lbl6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.angle_angle = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.angle_lbl6 = New System.Windows.Forms.Label()
        Me.angle_lbl5 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.angle_y3 = New System.Windows.Forms.TextBox()
        Me.angle_x3 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.angle_lbl4 = New System.Windows.Forms.Label()
        Me.angle_lbl3 = New System.Windows.Forms.Label()
        Me.angle_lbl2 = New System.Windows.Forms.Label()
        Me.angle_lbl1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.angle_y2 = New System.Windows.Forms.TextBox()
        Me.angle_x2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.angle_y1 = New System.Windows.Forms.TextBox()
        Me.angle_x1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'New_Angle_Points
        '
        Me.New_Angle_Points.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.New_Angle_Points.Location = New System.Drawing.Point(203, 174)
        Me.New_Angle_Points.Name = "New_Angle_Points"
        Me.New_Angle_Points.Size = New System.Drawing.Size(169, 28)
        Me.New_Angle_Points.TabIndex = 85
        Me.New_Angle_Points.Text = "SELECT NEW POINTS"
        Me.New_Angle_Points.UseVisualStyleBackColor = True
        '
        'cancel
        '
        Me.cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancel.Location = New System.Drawing.Point(250, 218)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(76, 28)
        Me.cancel.TabIndex = 84
        Me.cancel.Text = "CANCEL"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'dist_lbl6
        '
        Me.dist_lbl6.AutoSize = True
        Me.dist_lbl6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dist_lbl6.Location = New System.Drawing.Point(339, 133)
        Me.dist_lbl6.Name = "dist_lbl6"
        Me.dist_lbl6.Size = New System.Drawing.Size(47, 14)
        Me.dist_lbl6.TabIndex = 83
        Me.dist_lbl6.Text = "degrees"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(193, 132)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 17)
        Me.Label7.TabIndex = 80
        Me.Label7.Text = "angle"
        '
        'angle_angle
        '
        Me.angle_angle.Enabled = False
        Me.angle_angle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.angle_angle.Location = New System.Drawing.Point(238, 129)
        Me.angle_angle.Name = "angle_angle"
        Me.angle_angle.Size = New System.Drawing.Size(100, 22)
        Me.angle_angle.TabIndex = 78
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.angle_lbl6)
        Me.GroupBox1.Controls.Add(Me.angle_lbl5)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.angle_y3)
        Me.GroupBox1.Controls.Add(Me.angle_x3)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.angle_lbl4)
        Me.GroupBox1.Controls.Add(Me.angle_lbl3)
        Me.GroupBox1.Controls.Add(Me.angle_lbl2)
        Me.GroupBox1.Controls.Add(Me.angle_lbl1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.angle_y2)
        Me.GroupBox1.Controls.Add(Me.angle_x2)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.angle_y1)
        Me.GroupBox1.Controls.Add(Me.angle_x1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(549, 98)
        Me.GroupBox1.TabIndex = 75
        Me.GroupBox1.TabStop = False
        '
        'angle_lbl6
        '
        Me.angle_lbl6.AutoSize = True
        Me.angle_lbl6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.angle_lbl6.Location = New System.Drawing.Point(502, 61)
        Me.angle_lbl6.Name = "angle_lbl6"
        Me.angle_lbl6.Size = New System.Drawing.Size(23, 14)
        Me.angle_lbl6.TabIndex = 75
        Me.angle_lbl6.Text = "mm"
        '
        'angle_lbl5
        '
        Me.angle_lbl5.AutoSize = True
        Me.angle_lbl5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.angle_lbl5.Location = New System.Drawing.Point(502, 31)
        Me.angle_lbl5.Name = "angle_lbl5"
        Me.angle_lbl5.Size = New System.Drawing.Size(23, 14)
        Me.angle_lbl5.TabIndex = 74
        Me.angle_lbl5.Text = "mm"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(374, 58)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(23, 17)
        Me.Label13.TabIndex = 73
        Me.Label13.Text = "y3"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(374, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(23, 17)
        Me.Label14.TabIndex = 72
        Me.Label14.Text = "x3"
        '
        'angle_y3
        '
        Me.angle_y3.Enabled = False
        Me.angle_y3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.angle_y3.Location = New System.Drawing.Point(400, 57)
        Me.angle_y3.Name = "angle_y3"
        Me.angle_y3.Size = New System.Drawing.Size(100, 22)
        Me.angle_y3.TabIndex = 71
        '
        'angle_x3
        '
        Me.angle_x3.Enabled = False
        Me.angle_x3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.angle_x3.Location = New System.Drawing.Point(400, 27)
        Me.angle_x3.Name = "angle_x3"
        Me.angle_x3.Size = New System.Drawing.Size(100, 22)
        Me.angle_x3.TabIndex = 70
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(438, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 13)
        Me.Label10.TabIndex = 69
        Me.Label10.Text = "Point 3"
        '
        'angle_lbl4
        '
        Me.angle_lbl4.AutoSize = True
        Me.angle_lbl4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.angle_lbl4.Location = New System.Drawing.Point(325, 61)
        Me.angle_lbl4.Name = "angle_lbl4"
        Me.angle_lbl4.Size = New System.Drawing.Size(23, 14)
        Me.angle_lbl4.TabIndex = 68
        Me.angle_lbl4.Text = "mm"
        '
        'angle_lbl3
        '
        Me.angle_lbl3.AutoSize = True
        Me.angle_lbl3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.angle_lbl3.Location = New System.Drawing.Point(325, 31)
        Me.angle_lbl3.Name = "angle_lbl3"
        Me.angle_lbl3.Size = New System.Drawing.Size(23, 14)
        Me.angle_lbl3.TabIndex = 67
        Me.angle_lbl3.Text = "mm"
        '
        'angle_lbl2
        '
        Me.angle_lbl2.AutoSize = True
        Me.angle_lbl2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.angle_lbl2.Location = New System.Drawing.Point(145, 61)
        Me.angle_lbl2.Name = "angle_lbl2"
        Me.angle_lbl2.Size = New System.Drawing.Size(23, 14)
        Me.angle_lbl2.TabIndex = 66
        Me.angle_lbl2.Text = "mm"
        '
        'angle_lbl1
        '
        Me.angle_lbl1.AutoSize = True
        Me.angle_lbl1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.angle_lbl1.Location = New System.Drawing.Point(145, 31)
        Me.angle_lbl1.Name = "angle_lbl1"
        Me.angle_lbl1.Size = New System.Drawing.Size(23, 14)
        Me.angle_lbl1.TabIndex = 65
        Me.angle_lbl1.Text = "mm"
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
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(73, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Point 1"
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
        'angle_y2
        '
        Me.angle_y2.Enabled = False
        Me.angle_y2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.angle_y2.Location = New System.Drawing.Point(223, 57)
        Me.angle_y2.Name = "angle_y2"
        Me.angle_y2.Size = New System.Drawing.Size(100, 22)
        Me.angle_y2.TabIndex = 60
        '
        'angle_x2
        '
        Me.angle_x2.Enabled = False
        Me.angle_x2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.angle_x2.Location = New System.Drawing.Point(223, 27)
        Me.angle_x2.Name = "angle_x2"
        Me.angle_x2.Size = New System.Drawing.Size(100, 22)
        Me.angle_x2.TabIndex = 59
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
        'angle_y1
        '
        Me.angle_y1.Enabled = False
        Me.angle_y1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.angle_y1.Location = New System.Drawing.Point(43, 57)
        Me.angle_y1.Name = "angle_y1"
        Me.angle_y1.Size = New System.Drawing.Size(100, 22)
        Me.angle_y1.TabIndex = 56
        '
        'angle_x1
        '
        Me.angle_x1.Enabled = False
        Me.angle_x1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.angle_x1.Location = New System.Drawing.Point(43, 27)
        Me.angle_x1.Name = "angle_x1"
        Me.angle_x1.Size = New System.Drawing.Size(100, 22)
        Me.angle_x1.TabIndex = 55
        '
        'Angle_Query
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 273)
        Me.Controls.Add(Me.New_Angle_Points)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.dist_lbl6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.angle_angle)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Angle_Query"
        Me.Text = "Measure Angle with 3 Points"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents New_Angle_Points As System.Windows.Forms.Button
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents dist_lbl6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents angle_angle As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents angle_lbl6 As System.Windows.Forms.Label
    Friend WithEvents angle_lbl5 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents angle_y3 As System.Windows.Forms.TextBox
    Friend WithEvents angle_x3 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents angle_lbl4 As System.Windows.Forms.Label
    Friend WithEvents angle_lbl3 As System.Windows.Forms.Label
    Friend WithEvents angle_lbl2 As System.Windows.Forms.Label
    Friend WithEvents angle_lbl1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents angle_y2 As System.Windows.Forms.TextBox
    Friend WithEvents angle_x2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents angle_y1 As System.Windows.Forms.TextBox
    Friend WithEvents angle_x1 As System.Windows.Forms.TextBox
End Class
