<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fillet__Shape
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Fillet__Shape))
        Me.Label13 = New System.Windows.Forms.Label()
        Me.shape_y1 = New System.Windows.Forms.ComboBox()
        Me.shape_x1 = New System.Windows.Forms.ComboBox()
        Me.G_label = New System.Windows.Forms.Label()
        Me.E_label = New System.Windows.Forms.Label()
        Me.theta_label = New System.Windows.Forms.Label()
        Me.y2_label = New System.Windows.Forms.Label()
        Me.x2_label = New System.Windows.Forms.Label()
        Me.y1_label = New System.Windows.Forms.Label()
        Me.x1_label = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.theta = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cancel = New System.Windows.Forms.Button()
        Me.clear = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        Me.color_list = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.shape_name = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.shape_y2 = New System.Windows.Forms.ComboBox()
        Me.shape_x2 = New System.Windows.Forms.ComboBox()
        Me.flip_y_check = New System.Windows.Forms.CheckBox()
        Me.flip_x_check = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nu = New System.Windows.Forms.ComboBox()
        Me.shear_modulus = New System.Windows.Forms.ComboBox()
        Me.modulus = New System.Windows.Forms.ComboBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(41, 554)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(589, 20)
        Me.Label13.TabIndex = 110
        Me.Label13.Text = "--------------------------------------------------------------------------------" & _
            "----------------------------------"
        '
        'shape_y1
        '
        Me.shape_y1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_y1.FormattingEnabled = True
        Me.shape_y1.Items.AddRange(New Object() {"Choose chart point"})
        Me.shape_y1.Location = New System.Drawing.Point(43, 515)
        Me.shape_y1.Name = "shape_y1"
        Me.shape_y1.Size = New System.Drawing.Size(112, 23)
        Me.shape_y1.TabIndex = 109
        '
        'shape_x1
        '
        Me.shape_x1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_x1.FormattingEnabled = True
        Me.shape_x1.Items.AddRange(New Object() {"Choose chart point"})
        Me.shape_x1.Location = New System.Drawing.Point(43, 474)
        Me.shape_x1.Name = "shape_x1"
        Me.shape_x1.Size = New System.Drawing.Size(112, 23)
        Me.shape_x1.TabIndex = 108
        '
        'G_label
        '
        Me.G_label.AutoSize = True
        Me.G_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G_label.Location = New System.Drawing.Point(629, 477)
        Me.G_label.Name = "G_label"
        Me.G_label.Size = New System.Drawing.Size(27, 14)
        Me.G_label.TabIndex = 107
        Me.G_label.Text = "GPa"
        '
        'E_label
        '
        Me.E_label.AutoSize = True
        Me.E_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.E_label.Location = New System.Drawing.Point(476, 519)
        Me.E_label.Name = "E_label"
        Me.E_label.Size = New System.Drawing.Size(27, 14)
        Me.E_label.TabIndex = 106
        Me.E_label.Text = "GPa"
        '
        'theta_label
        '
        Me.theta_label.AutoSize = True
        Me.theta_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.theta_label.Location = New System.Drawing.Point(462, 477)
        Me.theta_label.Name = "theta_label"
        Me.theta_label.Size = New System.Drawing.Size(25, 14)
        Me.theta_label.TabIndex = 105
        Me.theta_label.Text = "deg"
        '
        'y2_label
        '
        Me.y2_label.AutoSize = True
        Me.y2_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.y2_label.Location = New System.Drawing.Point(319, 519)
        Me.y2_label.Name = "y2_label"
        Me.y2_label.Size = New System.Drawing.Size(23, 14)
        Me.y2_label.TabIndex = 104
        Me.y2_label.Text = "mm"
        '
        'x2_label
        '
        Me.x2_label.AutoSize = True
        Me.x2_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.x2_label.Location = New System.Drawing.Point(319, 477)
        Me.x2_label.Name = "x2_label"
        Me.x2_label.Size = New System.Drawing.Size(23, 14)
        Me.x2_label.TabIndex = 103
        Me.x2_label.Text = "mm"
        '
        'y1_label
        '
        Me.y1_label.AutoSize = True
        Me.y1_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.y1_label.Location = New System.Drawing.Point(155, 519)
        Me.y1_label.Name = "y1_label"
        Me.y1_label.Size = New System.Drawing.Size(23, 14)
        Me.y1_label.TabIndex = 102
        Me.y1_label.Text = "mm"
        '
        'x1_label
        '
        Me.x1_label.AutoSize = True
        Me.x1_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.x1_label.Location = New System.Drawing.Point(155, 477)
        Me.x1_label.Name = "x1_label"
        Me.x1_label.Size = New System.Drawing.Size(23, 14)
        Me.x1_label.TabIndex = 101
        Me.x1_label.Text = "mm"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(502, 475)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 19)
        Me.Label7.TabIndex = 100
        Me.Label7.Text = "G"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label10.Location = New System.Drawing.Point(503, 516)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 20)
        Me.Label10.TabIndex = 98
        Me.Label10.Text = "n"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(41, 554)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 20)
        Me.Label6.TabIndex = 96
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(350, 517)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 19)
        Me.Label11.TabIndex = 95
        Me.Label11.Text = "E"
        '
        'theta
        '
        Me.theta.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.theta.Location = New System.Drawing.Point(371, 471)
        Me.theta.Name = "theta"
        Me.theta.Size = New System.Drawing.Size(85, 26)
        Me.theta.TabIndex = 92
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(182, 517)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 19)
        Me.Label8.TabIndex = 91
        Me.Label8.Text = "y2"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(182, 475)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 19)
        Me.Label9.TabIndex = 89
        Me.Label9.Text = "x2"
        '
        'cancel
        '
        Me.cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancel.Location = New System.Drawing.Point(444, 634)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(119, 36)
        Me.cancel.TabIndex = 87
        Me.cancel.Text = "CANCEL"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'clear
        '
        Me.clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clear.Location = New System.Drawing.Point(276, 634)
        Me.clear.Name = "clear"
        Me.clear.Size = New System.Drawing.Size(119, 36)
        Me.clear.TabIndex = 86
        Me.clear.Text = "CLEAR"
        Me.clear.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ok.Location = New System.Drawing.Point(106, 634)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(119, 36)
        Me.ok.TabIndex = 85
        Me.ok.Text = "OK"
        Me.ok.UseVisualStyleBackColor = True
        '
        'color_list
        '
        Me.color_list.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.color_list.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.color_list.FormattingEnabled = True
        Me.color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})
        Me.color_list.Location = New System.Drawing.Point(425, 404)
        Me.color_list.Name = "color_list"
        Me.color_list.Size = New System.Drawing.Size(134, 26)
        Me.color_list.TabIndex = 84
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(375, 408)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 19)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "color"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(41, 437)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(589, 20)
        Me.Label2.TabIndex = 82
        Me.Label2.Text = "--------------------------------------------------------------------------------" & _
            "----------------------------------"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(95, 408)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 19)
        Me.Label1.TabIndex = 81
        Me.Label1.Text = "name"
        '
        'shape_name
        '
        Me.shape_name.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_name.Location = New System.Drawing.Point(148, 404)
        Me.shape_name.Name = "shape_name"
        Me.shape_name.Size = New System.Drawing.Size(134, 26)
        Me.shape_name.TabIndex = 80
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(9, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(652, 363)
        Me.PictureBox1.TabIndex = 79
        Me.PictureBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 518)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 19)
        Me.Label5.TabIndex = 114
        Me.Label5.Text = "y1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 476)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 19)
        Me.Label4.TabIndex = 113
        Me.Label4.Text = "x1"
        '
        'shape_y2
        '
        Me.shape_y2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_y2.FormattingEnabled = True
        Me.shape_y2.Items.AddRange(New Object() {"Choose chart point"})
        Me.shape_y2.Location = New System.Drawing.Point(208, 515)
        Me.shape_y2.Name = "shape_y2"
        Me.shape_y2.Size = New System.Drawing.Size(112, 23)
        Me.shape_y2.TabIndex = 116
        '
        'shape_x2
        '
        Me.shape_x2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_x2.FormattingEnabled = True
        Me.shape_x2.Items.AddRange(New Object() {"Choose chart point"})
        Me.shape_x2.Location = New System.Drawing.Point(208, 474)
        Me.shape_x2.Name = "shape_x2"
        Me.shape_x2.Size = New System.Drawing.Size(112, 23)
        Me.shape_x2.TabIndex = 115
        '
        'flip_y_check
        '
        Me.flip_y_check.AutoSize = True
        Me.flip_y_check.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flip_y_check.Location = New System.Drawing.Point(363, 577)
        Me.flip_y_check.Name = "flip_y_check"
        Me.flip_y_check.Size = New System.Drawing.Size(74, 23)
        Me.flip_y_check.TabIndex = 119
        Me.flip_y_check.Text = "Flip -y"
        Me.flip_y_check.UseVisualStyleBackColor = True
        '
        'flip_x_check
        '
        Me.flip_x_check.AutoSize = True
        Me.flip_x_check.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flip_x_check.Location = New System.Drawing.Point(194, 577)
        Me.flip_x_check.Name = "flip_x_check"
        Me.flip_x_check.Size = New System.Drawing.Size(74, 23)
        Me.flip_x_check.TabIndex = 118
        Me.flip_x_check.Text = "Flip -x"
        Me.flip_x_check.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(41, 601)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(589, 20)
        Me.Label14.TabIndex = 117
        Me.Label14.Text = "--------------------------------------------------------------------------------" & _
            "----------------------------------"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label12.Location = New System.Drawing.Point(351, 474)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 20)
        Me.Label12.TabIndex = 93
        Me.Label12.Text = "q"
        '
        'nu
        '
        Me.nu.DropDownHeight = 100
        Me.nu.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nu.FormattingEnabled = True
        Me.nu.IntegralHeight = False
        Me.nu.Location = New System.Drawing.Point(523, 515)
        Me.nu.Name = "nu"
        Me.nu.Size = New System.Drawing.Size(105, 23)
        Me.nu.TabIndex = 122
        '
        'shear_modulus
        '
        Me.shear_modulus.DropDownHeight = 100
        Me.shear_modulus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shear_modulus.FormattingEnabled = True
        Me.shear_modulus.IntegralHeight = False
        Me.shear_modulus.Location = New System.Drawing.Point(523, 472)
        Me.shear_modulus.Name = "shear_modulus"
        Me.shear_modulus.Size = New System.Drawing.Size(105, 23)
        Me.shear_modulus.TabIndex = 121
        '
        'modulus
        '
        Me.modulus.DropDownHeight = 100
        Me.modulus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.modulus.FormattingEnabled = True
        Me.modulus.IntegralHeight = False
        Me.modulus.Location = New System.Drawing.Point(370, 515)
        Me.modulus.Name = "modulus"
        Me.modulus.Size = New System.Drawing.Size(105, 23)
        Me.modulus.TabIndex = 120
        '
        'Fillet__Shape
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(676, 690)
        Me.Controls.Add(Me.nu)
        Me.Controls.Add(Me.shear_modulus)
        Me.Controls.Add(Me.modulus)
        Me.Controls.Add(Me.flip_y_check)
        Me.Controls.Add(Me.flip_x_check)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.shape_y2)
        Me.Controls.Add(Me.shape_x2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.shape_y1)
        Me.Controls.Add(Me.shape_x1)
        Me.Controls.Add(Me.G_label)
        Me.Controls.Add(Me.E_label)
        Me.Controls.Add(Me.theta_label)
        Me.Controls.Add(Me.y2_label)
        Me.Controls.Add(Me.x2_label)
        Me.Controls.Add(Me.y1_label)
        Me.Controls.Add(Me.x1_label)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.theta)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.clear)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.color_list)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.shape_name)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fillet__Shape"
        Me.Text = "Enter Fillet Shape Properties"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents shape_y1 As System.Windows.Forms.ComboBox
    Friend WithEvents shape_x1 As System.Windows.Forms.ComboBox
    Friend WithEvents G_label As System.Windows.Forms.Label
    Friend WithEvents E_label As System.Windows.Forms.Label
    Friend WithEvents theta_label As System.Windows.Forms.Label
    Friend WithEvents y2_label As System.Windows.Forms.Label
    Friend WithEvents x2_label As System.Windows.Forms.Label
    Friend WithEvents y1_label As System.Windows.Forms.Label
    Friend WithEvents x1_label As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents theta As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents clear As System.Windows.Forms.Button
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents color_list As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents shape_name As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents shape_y2 As System.Windows.Forms.ComboBox
    Friend WithEvents shape_x2 As System.Windows.Forms.ComboBox
    Friend WithEvents flip_y_check As System.Windows.Forms.CheckBox
    Friend WithEvents flip_x_check As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nu As System.Windows.Forms.ComboBox
    Friend WithEvents shear_modulus As System.Windows.Forms.ComboBox
    Friend WithEvents modulus As System.Windows.Forms.ComboBox
End Class
