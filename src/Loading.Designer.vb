<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Loading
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
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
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
        Me.Label9 = New System.Windows.Forms.Label
        Me.Mz_ = New System.Windows.Forms.TextBox
        Me.Vx_ = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Mx_ = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.load_app_y = New System.Windows.Forms.TextBox
        Me.load_app_x = New System.Windows.Forms.TextBox
        Me.My_ = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Load_Application_Point = New System.Windows.Forms.ComboBox
        Me.cancel = New System.Windows.Forms.Button
        Me.ok = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Clear_Loads = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Pz_label
        '
        Me.Pz_label.AutoSize = True
        Me.Pz_label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pz_label.Location = New System.Drawing.Point(165, 95)
        Me.Pz_label.Name = "Pz_label"
        Me.Pz_label.Size = New System.Drawing.Size(25, 16)
        Me.Pz_label.TabIndex = 103
        Me.Pz_label.Text = "lbs"
        Me.Pz_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(29, 204)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 19)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "Mz"
        '
        'Vy_label
        '
        Me.Vy_label.AutoSize = True
        Me.Vy_label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vy_label.Location = New System.Drawing.Point(166, 63)
        Me.Vy_label.Name = "Vy_label"
        Me.Vy_label.Size = New System.Drawing.Size(25, 16)
        Me.Vy_label.TabIndex = 102
        Me.Vy_label.Text = "lbs"
        Me.Vy_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Mx_label
        '
        Me.Mx_label.AutoSize = True
        Me.Mx_label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mx_label.Location = New System.Drawing.Point(163, 148)
        Me.Mx_label.Name = "Mx_label"
        Me.Mx_label.Size = New System.Drawing.Size(39, 16)
        Me.Mx_label.TabIndex = 104
        Me.Mx_label.Text = "in-lbs"
        Me.Mx_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Vx_label
        '
        Me.Vx_label.AutoSize = True
        Me.Vx_label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vx_label.Location = New System.Drawing.Point(165, 33)
        Me.Vx_label.Name = "Vx_label"
        Me.Vx_label.Size = New System.Drawing.Size(25, 16)
        Me.Vx_label.TabIndex = 101
        Me.Vx_label.Text = "lbs"
        Me.Vx_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(29, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 19)
        Me.Label3.TabIndex = 98
        Me.Label3.Text = "Mx"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(31, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 19)
        Me.Label2.TabIndex = 97
        Me.Label2.Text = "Pz"
        '
        'Mz_label
        '
        Me.Mz_label.AutoSize = True
        Me.Mz_label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mz_label.Location = New System.Drawing.Point(163, 205)
        Me.Mz_label.Name = "Mz_label"
        Me.Mz_label.Size = New System.Drawing.Size(39, 16)
        Me.Mz_label.TabIndex = 106
        Me.Mz_label.Text = "in-lbs"
        Me.Mz_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 19)
        Me.Label1.TabIndex = 96
        Me.Label1.Text = "Vy"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(31, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 19)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Vx"
        '
        'Pz_
        '
        Me.Pz_.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pz_.Location = New System.Drawing.Point(63, 92)
        Me.Pz_.Name = "Pz_"
        Me.Pz_.Size = New System.Drawing.Size(100, 22)
        Me.Pz_.TabIndex = 92
        '
        'My_label
        '
        Me.My_label.AutoSize = True
        Me.My_label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.My_label.Location = New System.Drawing.Point(163, 179)
        Me.My_label.Name = "My_label"
        Me.My_label.Size = New System.Drawing.Size(39, 16)
        Me.My_label.TabIndex = 105
        Me.My_label.Text = "in-lbs"
        Me.My_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Vy_
        '
        Me.Vy_.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vy_.Location = New System.Drawing.Point(63, 61)
        Me.Vy_.Name = "Vy_"
        Me.Vy_.Size = New System.Drawing.Size(100, 22)
        Me.Vy_.TabIndex = 91
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(38, 354)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 19)
        Me.Label9.TabIndex = 112
        Me.Label9.Text = "y"
        '
        'Mz_
        '
        Me.Mz_.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mz_.Location = New System.Drawing.Point(62, 201)
        Me.Mz_.Name = "Mz_"
        Me.Mz_.Size = New System.Drawing.Size(100, 22)
        Me.Mz_.TabIndex = 95
        '
        'Vx_
        '
        Me.Vx_.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vx_.Location = New System.Drawing.Point(63, 30)
        Me.Vx_.Name = "Vx_"
        Me.Vx_.Size = New System.Drawing.Size(100, 22)
        Me.Vx_.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(38, 326)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(18, 19)
        Me.Label8.TabIndex = 111
        Me.Label8.Text = "x"
        '
        'Mx_
        '
        Me.Mx_.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mx_.Location = New System.Drawing.Point(62, 144)
        Me.Mx_.Name = "Mx_"
        Me.Mx_.Size = New System.Drawing.Size(100, 22)
        Me.Mx_.TabIndex = 93
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(29, 175)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 19)
        Me.Label4.TabIndex = 99
        Me.Label4.Text = "My"
        '
        'load_app_y
        '
        Me.load_app_y.Enabled = False
        Me.load_app_y.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.load_app_y.Location = New System.Drawing.Point(58, 353)
        Me.load_app_y.Name = "load_app_y"
        Me.load_app_y.Size = New System.Drawing.Size(100, 22)
        Me.load_app_y.TabIndex = 110
        '
        'load_app_x
        '
        Me.load_app_x.Enabled = False
        Me.load_app_x.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.load_app_x.Location = New System.Drawing.Point(58, 325)
        Me.load_app_x.Name = "load_app_x"
        Me.load_app_x.Size = New System.Drawing.Size(100, 22)
        Me.load_app_x.TabIndex = 109
        '
        'My_
        '
        Me.My_.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.My_.Location = New System.Drawing.Point(62, 173)
        Me.My_.Name = "My_"
        Me.My_.Size = New System.Drawing.Size(100, 22)
        Me.My_.TabIndex = 94
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 256)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(218, 17)
        Me.Label6.TabIndex = 108
        Me.Label6.Text = "Choose point of load application:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Load_Application_Point
        '
        Me.Load_Application_Point.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Load_Application_Point.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Load_Application_Point.FormattingEnabled = True
        Me.Load_Application_Point.ItemHeight = 16
        Me.Load_Application_Point.Items.AddRange(New Object() {"Section Centroid", "Input Point Directly", "Choose Point from Plot"})
        Me.Load_Application_Point.Location = New System.Drawing.Point(8, 279)
        Me.Load_Application_Point.Name = "Load_Application_Point"
        Me.Load_Application_Point.Size = New System.Drawing.Size(198, 24)
        Me.Load_Application_Point.TabIndex = 107
        '
        'cancel
        '
        Me.cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancel.Location = New System.Drawing.Point(140, 395)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(65, 36)
        Me.cancel.TabIndex = 88
        Me.cancel.Text = "CANCEL"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ok.Location = New System.Drawing.Point(22, 395)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(65, 36)
        Me.ok.TabIndex = 87
        Me.ok.Text = "OK"
        Me.ok.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(12, 11)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(198, 115)
        Me.GroupBox2.TabIndex = 113
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(12, 125)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(198, 115)
        Me.GroupBox1.TabIndex = 114
        Me.GroupBox1.TabStop = False
        '
        'Clear_Loads
        '
        Me.Clear_Loads.Location = New System.Drawing.Point(53, 440)
        Me.Clear_Loads.Name = "Clear_Loads"
        Me.Clear_Loads.Size = New System.Drawing.Size(121, 33)
        Me.Clear_Loads.TabIndex = 115
        Me.Clear_Loads.Text = "CLEAR LOADS"
        Me.Clear_Loads.UseVisualStyleBackColor = True
        '
        'Loading
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(226, 482)
        Me.Controls.Add(Me.Clear_Loads)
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
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Mz_)
        Me.Controls.Add(Me.Vx_)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Mx_)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.load_app_y)
        Me.Controls.Add(Me.load_app_x)
        Me.Controls.Add(Me.My_)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Load_Application_Point)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Loading"
        Me.Text = "Input Section Loading"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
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
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Mz_ As System.Windows.Forms.TextBox
    Friend WithEvents Vx_ As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Mx_ As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents load_app_y As System.Windows.Forms.TextBox
    Friend WithEvents load_app_x As System.Windows.Forms.TextBox
    Friend WithEvents My_ As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Load_Application_Point As System.Windows.Forms.ComboBox
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Clear_Loads As System.Windows.Forms.Button
End Class
