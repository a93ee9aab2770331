<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Load__Shift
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
        Me.load_shift_y = New System.Windows.Forms.TextBox
        Me.load_shift_x = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Load_Application_Point = New System.Windows.Forms.ComboBox
        Me.cancel = New System.Windows.Forms.Button
        Me.ok = New System.Windows.Forms.Button
        Me.Pz_label = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Vy_label = New System.Windows.Forms.Label
        Me.Mx_label = New System.Windows.Forms.Label
        Me.Vx_label = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Mz_label = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Pz_ = New System.Windows.Forms.TextBox
        Me.My_label = New System.Windows.Forms.Label
        Me.Vy_ = New System.Windows.Forms.TextBox
        Me.Mz_ = New System.Windows.Forms.TextBox
        Me.Vx_ = New System.Windows.Forms.TextBox
        Me.Mx_ = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.My_ = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.SuspendLayout()
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(43, 121)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 19)
        Me.Label9.TabIndex = 62
        Me.Label9.Text = "y"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(43, 93)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(18, 19)
        Me.Label8.TabIndex = 61
        Me.Label8.Text = "x"
        '
        'load_shift_y
        '
        Me.load_shift_y.Enabled = False
        Me.load_shift_y.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.load_shift_y.Location = New System.Drawing.Point(63, 120)
        Me.load_shift_y.Name = "load_shift_y"
        Me.load_shift_y.Size = New System.Drawing.Size(100, 22)
        Me.load_shift_y.TabIndex = 60
        '
        'load_shift_x
        '
        Me.load_shift_x.Enabled = False
        Me.load_shift_x.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.load_shift_x.Location = New System.Drawing.Point(63, 92)
        Me.load_shift_x.Name = "load_shift_x"
        Me.load_shift_x.Size = New System.Drawing.Size(100, 22)
        Me.load_shift_x.TabIndex = 59
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(223, 17)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "Choose point for load calcluation:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Load_Application_Point
        '
        Me.Load_Application_Point.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Load_Application_Point.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Load_Application_Point.FormattingEnabled = True
        Me.Load_Application_Point.ItemHeight = 16
        Me.Load_Application_Point.Items.AddRange(New Object() {"Input Point Directly", "Choose Point from Plot"})
        Me.Load_Application_Point.Location = New System.Drawing.Point(13, 46)
        Me.Load_Application_Point.Name = "Load_Application_Point"
        Me.Load_Application_Point.Size = New System.Drawing.Size(198, 24)
        Me.Load_Application_Point.TabIndex = 57
        '
        'cancel
        '
        Me.cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancel.Location = New System.Drawing.Point(136, 388)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(65, 36)
        Me.cancel.TabIndex = 56
        Me.cancel.Text = "CANCEL"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ok.Location = New System.Drawing.Point(25, 388)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(65, 36)
        Me.ok.TabIndex = 55
        Me.ok.Text = "OK"
        Me.ok.UseVisualStyleBackColor = True
        '
        'Pz_label
        '
        Me.Pz_label.AutoSize = True
        Me.Pz_label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pz_label.Location = New System.Drawing.Point(166, 234)
        Me.Pz_label.Name = "Pz_label"
        Me.Pz_label.Size = New System.Drawing.Size(25, 16)
        Me.Pz_label.TabIndex = 77
        Me.Pz_label.Text = "lbs"
        Me.Pz_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(30, 343)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 19)
        Me.Label5.TabIndex = 74
        Me.Label5.Text = "Mz"
        '
        'Vy_label
        '
        Me.Vy_label.AutoSize = True
        Me.Vy_label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vy_label.Location = New System.Drawing.Point(167, 202)
        Me.Vy_label.Name = "Vy_label"
        Me.Vy_label.Size = New System.Drawing.Size(25, 16)
        Me.Vy_label.TabIndex = 76
        Me.Vy_label.Text = "lbs"
        Me.Vy_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Mx_label
        '
        Me.Mx_label.AutoSize = True
        Me.Mx_label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mx_label.Location = New System.Drawing.Point(164, 287)
        Me.Mx_label.Name = "Mx_label"
        Me.Mx_label.Size = New System.Drawing.Size(39, 16)
        Me.Mx_label.TabIndex = 78
        Me.Mx_label.Text = "in-lbs"
        Me.Mx_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Vx_label
        '
        Me.Vx_label.AutoSize = True
        Me.Vx_label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vx_label.Location = New System.Drawing.Point(166, 172)
        Me.Vx_label.Name = "Vx_label"
        Me.Vx_label.Size = New System.Drawing.Size(25, 16)
        Me.Vx_label.TabIndex = 75
        Me.Vx_label.Text = "lbs"
        Me.Vx_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(30, 285)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 19)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "Mx"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(32, 233)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 19)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "Pz"
        '
        'Mz_label
        '
        Me.Mz_label.AutoSize = True
        Me.Mz_label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mz_label.Location = New System.Drawing.Point(164, 344)
        Me.Mz_label.Name = "Mz_label"
        Me.Mz_label.Size = New System.Drawing.Size(39, 16)
        Me.Mz_label.TabIndex = 80
        Me.Mz_label.Text = "in-lbs"
        Me.Mz_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(33, 203)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 19)
        Me.Label1.TabIndex = 70
        Me.Label1.Text = "Vy"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(32, 171)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 19)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "Vx"
        '
        'Pz_
        '
        Me.Pz_.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pz_.Location = New System.Drawing.Point(64, 231)
        Me.Pz_.Name = "Pz_"
        Me.Pz_.Size = New System.Drawing.Size(100, 22)
        Me.Pz_.TabIndex = 66
        '
        'My_label
        '
        Me.My_label.AutoSize = True
        Me.My_label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.My_label.Location = New System.Drawing.Point(164, 318)
        Me.My_label.Name = "My_label"
        Me.My_label.Size = New System.Drawing.Size(39, 16)
        Me.My_label.TabIndex = 79
        Me.My_label.Text = "in-lbs"
        Me.My_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Vy_
        '
        Me.Vy_.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vy_.Location = New System.Drawing.Point(64, 200)
        Me.Vy_.Name = "Vy_"
        Me.Vy_.Size = New System.Drawing.Size(100, 22)
        Me.Vy_.TabIndex = 65
        '
        'Mz_
        '
        Me.Mz_.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mz_.Location = New System.Drawing.Point(63, 340)
        Me.Mz_.Name = "Mz_"
        Me.Mz_.Size = New System.Drawing.Size(100, 22)
        Me.Mz_.TabIndex = 69
        '
        'Vx_
        '
        Me.Vx_.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vx_.Location = New System.Drawing.Point(64, 169)
        Me.Vx_.Name = "Vx_"
        Me.Vx_.Size = New System.Drawing.Size(100, 22)
        Me.Vx_.TabIndex = 63
        '
        'Mx_
        '
        Me.Mx_.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mx_.Location = New System.Drawing.Point(63, 283)
        Me.Mx_.Name = "Mx_"
        Me.Mx_.Size = New System.Drawing.Size(100, 22)
        Me.Mx_.TabIndex = 67
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(30, 314)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 19)
        Me.Label4.TabIndex = 73
        Me.Label4.Text = "My"
        '
        'My_
        '
        Me.My_.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.My_.Location = New System.Drawing.Point(63, 312)
        Me.My_.Name = "My_"
        Me.My_.Size = New System.Drawing.Size(100, 22)
        Me.My_.TabIndex = 68
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(13, 264)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(198, 115)
        Me.GroupBox1.TabIndex = 81
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(13, 150)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(198, 115)
        Me.GroupBox2.TabIndex = 82
        Me.GroupBox2.TabStop = False
        '
        'Load__Shift
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(225, 451)
        Me.Controls.Add(Me.Pz_label)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Vy_label)
        Me.Controls.Add(Me.Mx_label)
        Me.Controls.Add(Me.Vx_label)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Mz_label)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Pz_)
        Me.Controls.Add(Me.My_label)
        Me.Controls.Add(Me.Vy_)
        Me.Controls.Add(Me.Mz_)
        Me.Controls.Add(Me.Vx_)
        Me.Controls.Add(Me.Mx_)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.My_)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.load_shift_y)
        Me.Controls.Add(Me.load_shift_x)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Load_Application_Point)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Load__Shift"
        Me.Text = "Load Shift"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents load_shift_y As System.Windows.Forms.TextBox
    Friend WithEvents load_shift_x As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Load_Application_Point As System.Windows.Forms.ComboBox
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents Pz_label As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Vy_label As System.Windows.Forms.Label
    Friend WithEvents Mx_label As System.Windows.Forms.Label
    Friend WithEvents Vx_label As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Mz_label As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Pz_ As System.Windows.Forms.TextBox
    Friend WithEvents My_label As System.Windows.Forms.Label
    Friend WithEvents Vy_ As System.Windows.Forms.TextBox
    Friend WithEvents Mz_ As System.Windows.Forms.TextBox
    Friend WithEvents Vx_ As System.Windows.Forms.TextBox
    Friend WithEvents Mx_ As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents My_ As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
