<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tube__Shape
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tube__Shape))
        Me.shape_y1 = New System.Windows.Forms.ComboBox()
        Me.shape_x1 = New System.Windows.Forms.ComboBox()
        Me.G_label = New System.Windows.Forms.Label()
        Me.E_label = New System.Windows.Forms.Label()
        Me.r1_label = New System.Windows.Forms.Label()
        Me.y1_label = New System.Windows.Forms.Label()
        Me.x1_label = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.shape_r1 = New System.Windows.Forms.TextBox()
        Me.cancel = New System.Windows.Forms.Button()
        Me.clear = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.color_list = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.shape_name = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.r2_label = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.shape_r2 = New System.Windows.Forms.TextBox()
        Me.shape_theta1 = New System.Windows.Forms.ComboBox()
        Me.theta1_label = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.shape_theta2 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.nu = New System.Windows.Forms.ComboBox()
        Me.shear_modulus = New System.Windows.Forms.ComboBox()
        Me.modulus = New System.Windows.Forms.ComboBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'shape_y1
        '
        Me.shape_y1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_y1.FormattingEnabled = True
        Me.shape_y1.Items.AddRange(New Object() {"Choose chart point"})
        Me.shape_y1.Location = New System.Drawing.Point(167, 521)
        Me.shape_y1.Name = "shape_y1"
        Me.shape_y1.Size = New System.Drawing.Size(112, 23)
        Me.shape_y1.TabIndex = 102
        '
        'shape_x1
        '
        Me.shape_x1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_x1.FormattingEnabled = True
        Me.shape_x1.Items.AddRange(New Object() {"Choose chart point"})
        Me.shape_x1.Location = New System.Drawing.Point(167, 480)
        Me.shape_x1.Name = "shape_x1"
        Me.shape_x1.Size = New System.Drawing.Size(112, 23)
        Me.shape_x1.TabIndex = 101
        '
        'G_label
        '
        Me.G_label.AutoSize = True
        Me.G_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G_label.Location = New System.Drawing.Point(483, 502)
        Me.G_label.Name = "G_label"
        Me.G_label.Size = New System.Drawing.Size(27, 14)
        Me.G_label.TabIndex = 100
        Me.G_label.Text = "GPa"
        '
        'E_label
        '
        Me.E_label.AutoSize = True
        Me.E_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.E_label.Location = New System.Drawing.Point(482, 470)
        Me.E_label.Name = "E_label"
        Me.E_label.Size = New System.Drawing.Size(27, 14)
        Me.E_label.TabIndex = 99
        Me.E_label.Text = "GPa"
        '
        'r1_label
        '
        Me.r1_label.AutoSize = True
        Me.r1_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r1_label.Location = New System.Drawing.Point(274, 592)
        Me.r1_label.Name = "r1_label"
        Me.r1_label.Size = New System.Drawing.Size(23, 14)
        Me.r1_label.TabIndex = 98
        Me.r1_label.Text = "mm"
        '
        'y1_label
        '
        Me.y1_label.AutoSize = True
        Me.y1_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.y1_label.Location = New System.Drawing.Point(279, 525)
        Me.y1_label.Name = "y1_label"
        Me.y1_label.Size = New System.Drawing.Size(23, 14)
        Me.y1_label.TabIndex = 97
        Me.y1_label.Text = "mm"
        '
        'x1_label
        '
        Me.x1_label.AutoSize = True
        Me.x1_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.x1_label.Location = New System.Drawing.Point(279, 483)
        Me.x1_label.Name = "x1_label"
        Me.x1_label.Size = New System.Drawing.Size(23, 14)
        Me.x1_label.TabIndex = 96
        Me.x1_label.Text = "mm"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(353, 500)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 19)
        Me.Label7.TabIndex = 95
        Me.Label7.Text = "G"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label10.Location = New System.Drawing.Point(353, 531)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 20)
        Me.Label10.TabIndex = 93
        Me.Label10.Text = "n"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(353, 468)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 19)
        Me.Label11.TabIndex = 90
        Me.Label11.Text = "E"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(148, 590)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 19)
        Me.Label9.TabIndex = 88
        Me.Label9.Text = "r1"
        '
        'shape_r1
        '
        Me.shape_r1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_r1.Location = New System.Drawing.Point(171, 586)
        Me.shape_r1.Name = "shape_r1"
        Me.shape_r1.Size = New System.Drawing.Size(100, 26)
        Me.shape_r1.TabIndex = 87
        '
        'cancel
        '
        Me.cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancel.Location = New System.Drawing.Point(441, 682)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(119, 36)
        Me.cancel.TabIndex = 86
        Me.cancel.Text = "CANCEL"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'clear
        '
        Me.clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clear.Location = New System.Drawing.Point(273, 682)
        Me.clear.Name = "clear"
        Me.clear.Size = New System.Drawing.Size(119, 36)
        Me.clear.TabIndex = 85
        Me.clear.Text = "CLEAR"
        Me.clear.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ok.Location = New System.Drawing.Point(103, 682)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(119, 36)
        Me.ok.TabIndex = 84
        Me.ok.Text = "OK"
        Me.ok.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(143, 523)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 19)
        Me.Label5.TabIndex = 83
        Me.Label5.Text = "y1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(143, 481)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 19)
        Me.Label4.TabIndex = 82
        Me.Label4.Text = "x1"
        '
        'color_list
        '
        Me.color_list.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.color_list.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.color_list.FormattingEnabled = True
        Me.color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})
        Me.color_list.Location = New System.Drawing.Point(422, 408)
        Me.color_list.Name = "color_list"
        Me.color_list.Size = New System.Drawing.Size(134, 26)
        Me.color_list.TabIndex = 81
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(372, 412)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 19)
        Me.Label3.TabIndex = 80
        Me.Label3.Text = "color"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(38, 441)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(589, 20)
        Me.Label2.TabIndex = 79
        Me.Label2.Text = "--------------------------------------------------------------------------------------------------------------------"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(92, 412)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 19)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "name"
        '
        'shape_name
        '
        Me.shape_name.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_name.Location = New System.Drawing.Point(145, 408)
        Me.shape_name.Name = "shape_name"
        Me.shape_name.Size = New System.Drawing.Size(134, 26)
        Me.shape_name.TabIndex = 77
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(6, 20)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(652, 363)
        Me.PictureBox1.TabIndex = 76
        Me.PictureBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(38, 650)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(589, 20)
        Me.Label6.TabIndex = 91
        Me.Label6.Text = "--------------------------------------------------------------------------------------------------------------------"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(38, 563)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(589, 20)
        Me.Label8.TabIndex = 103
        Me.Label8.Text = "--------------------------------------------------------------------------------------------------------------------"
        '
        'r2_label
        '
        Me.r2_label.AutoSize = True
        Me.r2_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r2_label.Location = New System.Drawing.Point(275, 627)
        Me.r2_label.Name = "r2_label"
        Me.r2_label.Size = New System.Drawing.Size(23, 14)
        Me.r2_label.TabIndex = 106
        Me.r2_label.Text = "mm"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(148, 625)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 19)
        Me.Label13.TabIndex = 105
        Me.Label13.Text = "r2"
        '
        'shape_r2
        '
        Me.shape_r2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_r2.Location = New System.Drawing.Point(171, 621)
        Me.shape_r2.Name = "shape_r2"
        Me.shape_r2.Size = New System.Drawing.Size(100, 26)
        Me.shape_r2.TabIndex = 104
        '
        'shape_theta1
        '
        Me.shape_theta1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_theta1.FormattingEnabled = True
        Me.shape_theta1.Items.AddRange(New Object() {"Closed Tube"})
        Me.shape_theta1.Location = New System.Drawing.Point(374, 588)
        Me.shape_theta1.Name = "shape_theta1"
        Me.shape_theta1.Size = New System.Drawing.Size(112, 23)
        Me.shape_theta1.TabIndex = 148
        '
        'theta1_label
        '
        Me.theta1_label.AutoSize = True
        Me.theta1_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.theta1_label.Location = New System.Drawing.Point(485, 592)
        Me.theta1_label.Name = "theta1_label"
        Me.theta1_label.Size = New System.Drawing.Size(25, 14)
        Me.theta1_label.TabIndex = 147
        Me.theta1_label.Text = "deg"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label14.Location = New System.Drawing.Point(347, 589)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(27, 20)
        Me.Label14.TabIndex = 149
        Me.Label14.Text = "q1"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label15.Location = New System.Drawing.Point(347, 624)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 20)
        Me.Label15.TabIndex = 152
        Me.Label15.Text = "q2"
        '
        'shape_theta2
        '
        Me.shape_theta2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_theta2.FormattingEnabled = True
        Me.shape_theta2.Items.AddRange(New Object() {"Closed Tube"})
        Me.shape_theta2.Location = New System.Drawing.Point(374, 623)
        Me.shape_theta2.Name = "shape_theta2"
        Me.shape_theta2.Size = New System.Drawing.Size(112, 23)
        Me.shape_theta2.TabIndex = 151
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(485, 627)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 14)
        Me.Label16.TabIndex = 150
        Me.Label16.Text = "deg"
        '
        'nu
        '
        Me.nu.DropDownHeight = 100
        Me.nu.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nu.FormattingEnabled = True
        Me.nu.IntegralHeight = False
        Me.nu.Location = New System.Drawing.Point(377, 530)
        Me.nu.Name = "nu"
        Me.nu.Size = New System.Drawing.Size(105, 23)
        Me.nu.TabIndex = 155
        '
        'shear_modulus
        '
        Me.shear_modulus.DropDownHeight = 100
        Me.shear_modulus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shear_modulus.FormattingEnabled = True
        Me.shear_modulus.IntegralHeight = False
        Me.shear_modulus.Location = New System.Drawing.Point(377, 497)
        Me.shear_modulus.Name = "shear_modulus"
        Me.shear_modulus.Size = New System.Drawing.Size(105, 23)
        Me.shear_modulus.TabIndex = 154
        '
        'modulus
        '
        Me.modulus.DropDownHeight = 100
        Me.modulus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.modulus.FormattingEnabled = True
        Me.modulus.IntegralHeight = False
        Me.modulus.Location = New System.Drawing.Point(377, 464)
        Me.modulus.Name = "modulus"
        Me.modulus.Size = New System.Drawing.Size(105, 23)
        Me.modulus.TabIndex = 153
        '
        'Tube__Shape
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(664, 739)
        Me.Controls.Add(Me.nu)
        Me.Controls.Add(Me.shear_modulus)
        Me.Controls.Add(Me.modulus)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.shape_theta2)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.shape_theta1)
        Me.Controls.Add(Me.theta1_label)
        Me.Controls.Add(Me.r2_label)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.shape_r2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.shape_y1)
        Me.Controls.Add(Me.shape_x1)
        Me.Controls.Add(Me.G_label)
        Me.Controls.Add(Me.E_label)
        Me.Controls.Add(Me.r1_label)
        Me.Controls.Add(Me.y1_label)
        Me.Controls.Add(Me.x1_label)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.shape_r1)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.clear)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.color_list)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.shape_name)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Tube__Shape"
        Me.Text = "Enter Tube Shape Properties"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents shape_y1 As System.Windows.Forms.ComboBox
    Friend WithEvents shape_x1 As System.Windows.Forms.ComboBox
    Friend WithEvents G_label As System.Windows.Forms.Label
    Friend WithEvents E_label As System.Windows.Forms.Label
    Friend WithEvents r1_label As System.Windows.Forms.Label
    Friend WithEvents y1_label As System.Windows.Forms.Label
    Friend WithEvents x1_label As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents shape_r1 As System.Windows.Forms.TextBox
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents clear As System.Windows.Forms.Button
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents color_list As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents shape_name As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents r2_label As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents shape_r2 As System.Windows.Forms.TextBox
    Friend WithEvents shape_theta1 As System.Windows.Forms.ComboBox
    Friend WithEvents theta1_label As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents shape_theta2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents nu As System.Windows.Forms.ComboBox
    Friend WithEvents shear_modulus As System.Windows.Forms.ComboBox
    Friend WithEvents modulus As System.Windows.Forms.ComboBox
End Class
