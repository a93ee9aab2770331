<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Rectangular_Section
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Rectangular_Section))
        Me.shape_name = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.color_list = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ok = New System.Windows.Forms.Button()
        Me.clear = New System.Windows.Forms.Button()
        Me.cancel = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.theta = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.rect_x1_label = New System.Windows.Forms.Label()
        Me.rect_y1_label = New System.Windows.Forms.Label()
        Me.rect_d2_label = New System.Windows.Forms.Label()
        Me.rect_d1_label = New System.Windows.Forms.Label()
        Me.rect_E_label = New System.Windows.Forms.Label()
        Me.rect_theta_label = New System.Windows.Forms.Label()
        Me.rect_G_label = New System.Windows.Forms.Label()
        Me.shape_x1 = New System.Windows.Forms.ComboBox()
        Me.shape_y1 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.flip_x_check = New System.Windows.Forms.CheckBox()
        Me.flip_y_check = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.d2 = New System.Windows.Forms.ComboBox()
        Me.d1 = New System.Windows.Forms.ComboBox()
        Me.modulus = New System.Windows.Forms.ComboBox()
        Me.shear_modulus = New System.Windows.Forms.ComboBox()
        Me.nu = New System.Windows.Forms.ComboBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'shape_name
        '
        Me.shape_name.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_name.Location = New System.Drawing.Point(151, 400)
        Me.shape_name.Name = "shape_name"
        Me.shape_name.Size = New System.Drawing.Size(134, 26)
        Me.shape_name.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(98, 404)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 19)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(44, 433)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(589, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "---------------------------------------------------------------------------------" & _
            "-----------------------------------"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(378, 404)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 19)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "color"
        '
        'color_list
        '
        Me.color_list.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.color_list.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.color_list.FormattingEnabled = True
        Me.color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})
        Me.color_list.Location = New System.Drawing.Point(428, 400)
        Me.color_list.Name = "color_list"
        Me.color_list.Size = New System.Drawing.Size(134, 26)
        Me.color_list.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 471)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 19)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "x1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 513)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 19)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "y1"
        '
        'ok
        '
        Me.ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ok.Location = New System.Drawing.Point(109, 629)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(119, 36)
        Me.ok.TabIndex = 11
        Me.ok.Text = "OK"
        Me.ok.UseVisualStyleBackColor = True
        '
        'clear
        '
        Me.clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clear.Location = New System.Drawing.Point(279, 629)
        Me.clear.Name = "clear"
        Me.clear.Size = New System.Drawing.Size(119, 36)
        Me.clear.TabIndex = 12
        Me.clear.Text = "CLEAR"
        Me.clear.UseVisualStyleBackColor = True
        '
        'cancel
        '
        Me.cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancel.Location = New System.Drawing.Point(447, 629)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(119, 36)
        Me.cancel.TabIndex = 13
        Me.cancel.Text = "CANCEL"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(178, 513)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 19)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "d2"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(178, 471)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 19)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "d1"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(350, 513)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 19)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "E"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label12.Location = New System.Drawing.Point(350, 470)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 20)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "q"
        '
        'theta
        '
        Me.theta.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.theta.Location = New System.Drawing.Point(373, 467)
        Me.theta.Name = "theta"
        Me.theta.Size = New System.Drawing.Size(85, 26)
        Me.theta.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(44, 550)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(589, 20)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "---------------------------------------------------------------------------------" & _
            "-----------------------------------"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(508, 471)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 19)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "G"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label10.Location = New System.Drawing.Point(508, 512)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 20)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "n"
        '
        'rect_x1_label
        '
        Me.rect_x1_label.AutoSize = True
        Me.rect_x1_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rect_x1_label.Location = New System.Drawing.Point(143, 473)
        Me.rect_x1_label.Name = "rect_x1_label"
        Me.rect_x1_label.Size = New System.Drawing.Size(23, 14)
        Me.rect_x1_label.TabIndex = 31
        Me.rect_x1_label.Text = "mm"
        '
        'rect_y1_label
        '
        Me.rect_y1_label.AutoSize = True
        Me.rect_y1_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rect_y1_label.Location = New System.Drawing.Point(143, 515)
        Me.rect_y1_label.Name = "rect_y1_label"
        Me.rect_y1_label.Size = New System.Drawing.Size(23, 14)
        Me.rect_y1_label.TabIndex = 32
        Me.rect_y1_label.Text = "mm"
        '
        'rect_d2_label
        '
        Me.rect_d2_label.AutoSize = True
        Me.rect_d2_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rect_d2_label.Location = New System.Drawing.Point(316, 515)
        Me.rect_d2_label.Name = "rect_d2_label"
        Me.rect_d2_label.Size = New System.Drawing.Size(23, 14)
        Me.rect_d2_label.TabIndex = 34
        Me.rect_d2_label.Text = "mm"
        '
        'rect_d1_label
        '
        Me.rect_d1_label.AutoSize = True
        Me.rect_d1_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rect_d1_label.Location = New System.Drawing.Point(316, 473)
        Me.rect_d1_label.Name = "rect_d1_label"
        Me.rect_d1_label.Size = New System.Drawing.Size(23, 14)
        Me.rect_d1_label.TabIndex = 33
        Me.rect_d1_label.Text = "mm"
        '
        'rect_E_label
        '
        Me.rect_E_label.AutoSize = True
        Me.rect_E_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rect_E_label.Location = New System.Drawing.Point(477, 515)
        Me.rect_E_label.Name = "rect_E_label"
        Me.rect_E_label.Size = New System.Drawing.Size(27, 14)
        Me.rect_E_label.TabIndex = 36
        Me.rect_E_label.Text = "GPa"
        '
        'rect_theta_label
        '
        Me.rect_theta_label.AutoSize = True
        Me.rect_theta_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rect_theta_label.Location = New System.Drawing.Point(465, 473)
        Me.rect_theta_label.Name = "rect_theta_label"
        Me.rect_theta_label.Size = New System.Drawing.Size(25, 14)
        Me.rect_theta_label.TabIndex = 35
        Me.rect_theta_label.Text = "deg"
        '
        'rect_G_label
        '
        Me.rect_G_label.AutoSize = True
        Me.rect_G_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rect_G_label.Location = New System.Drawing.Point(635, 473)
        Me.rect_G_label.Name = "rect_G_label"
        Me.rect_G_label.Size = New System.Drawing.Size(27, 14)
        Me.rect_G_label.TabIndex = 37
        Me.rect_G_label.Text = "GPa"
        '
        'shape_x1
        '
        Me.shape_x1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_x1.FormattingEnabled = True
        Me.shape_x1.Items.AddRange(New Object() {"Choose chart point"})
        Me.shape_x1.Location = New System.Drawing.Point(29, 470)
        Me.shape_x1.Name = "shape_x1"
        Me.shape_x1.Size = New System.Drawing.Size(112, 23)
        Me.shape_x1.TabIndex = 3
        '
        'shape_y1
        '
        Me.shape_y1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_y1.FormattingEnabled = True
        Me.shape_y1.Items.AddRange(New Object() {"Choose chart point"})
        Me.shape_y1.Location = New System.Drawing.Point(29, 511)
        Me.shape_y1.Name = "shape_y1"
        Me.shape_y1.Size = New System.Drawing.Size(112, 23)
        Me.shape_y1.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(44, 599)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(589, 20)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "---------------------------------------------------------------------------------" & _
            "-----------------------------------"
        '
        'flip_x_check
        '
        Me.flip_x_check.AutoSize = True
        Me.flip_x_check.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flip_x_check.Location = New System.Drawing.Point(197, 575)
        Me.flip_x_check.Name = "flip_x_check"
        Me.flip_x_check.Size = New System.Drawing.Size(74, 23)
        Me.flip_x_check.TabIndex = 14
        Me.flip_x_check.Text = "Flip -x"
        Me.flip_x_check.UseVisualStyleBackColor = True
        '
        'flip_y_check
        '
        Me.flip_y_check.AutoSize = True
        Me.flip_y_check.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flip_y_check.Location = New System.Drawing.Point(366, 575)
        Me.flip_y_check.Name = "flip_y_check"
        Me.flip_y_check.Size = New System.Drawing.Size(74, 23)
        Me.flip_y_check.TabIndex = 15
        Me.flip_y_check.Text = "Flip -y"
        Me.flip_y_check.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(652, 363)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'd2
        '
        Me.d2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.d2.FormattingEnabled = True
        Me.d2.Items.AddRange(New Object() {"Choose 2 points"})
        Me.d2.Location = New System.Drawing.Point(203, 511)
        Me.d2.Name = "d2"
        Me.d2.Size = New System.Drawing.Size(112, 23)
        Me.d2.TabIndex = 6
        '
        'd1
        '
        Me.d1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.d1.FormattingEnabled = True
        Me.d1.Items.AddRange(New Object() {"Choose 2 points"})
        Me.d1.Location = New System.Drawing.Point(203, 470)
        Me.d1.Name = "d1"
        Me.d1.Size = New System.Drawing.Size(112, 23)
        Me.d1.TabIndex = 5
        '
        'modulus
        '
        Me.modulus.DropDownHeight = 100
        Me.modulus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.modulus.FormattingEnabled = True
        Me.modulus.Location = New System.Drawing.Point(370, 510)
        Me.modulus.Name = "modulus"
        Me.modulus.Size = New System.Drawing.Size(105, 23)
        Me.modulus.TabIndex = 41
        '
        'shear_modulus
        '
        Me.shear_modulus.DropDownHeight = 100
        Me.shear_modulus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shear_modulus.FormattingEnabled = True
        Me.shear_modulus.IntegralHeight = False
        Me.shear_modulus.Location = New System.Drawing.Point(529, 470)
        Me.shear_modulus.Name = "shear_modulus"
        Me.shear_modulus.Size = New System.Drawing.Size(105, 23)
        Me.shear_modulus.TabIndex = 42
        '
        'nu
        '
        Me.nu.DropDownHeight = 100
        Me.nu.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nu.FormattingEnabled = True
        Me.nu.IntegralHeight = False
        Me.nu.Location = New System.Drawing.Point(529, 510)
        Me.nu.Name = "nu"
        Me.nu.Size = New System.Drawing.Size(105, 23)
        Me.nu.TabIndex = 43
        '
        'Rectangular_Section
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(676, 690)
        Me.Controls.Add(Me.nu)
        Me.Controls.Add(Me.shear_modulus)
        Me.Controls.Add(Me.modulus)
        Me.Controls.Add(Me.d2)
        Me.Controls.Add(Me.d1)
        Me.Controls.Add(Me.flip_y_check)
        Me.Controls.Add(Me.flip_x_check)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.shape_y1)
        Me.Controls.Add(Me.shape_x1)
        Me.Controls.Add(Me.rect_G_label)
        Me.Controls.Add(Me.rect_E_label)
        Me.Controls.Add(Me.rect_theta_label)
        Me.Controls.Add(Me.rect_d2_label)
        Me.Controls.Add(Me.rect_d1_label)
        Me.Controls.Add(Me.rect_y1_label)
        Me.Controls.Add(Me.rect_x1_label)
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
        Me.Name = "Rectangular_Section"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enter Rectangular Shape Properties"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents shape_name As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents color_list As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents clear As System.Windows.Forms.Button
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents theta As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents rect_x1_label As System.Windows.Forms.Label
    Friend WithEvents rect_y1_label As System.Windows.Forms.Label
    Friend WithEvents rect_d2_label As System.Windows.Forms.Label
    Friend WithEvents rect_d1_label As System.Windows.Forms.Label
    Friend WithEvents rect_E_label As System.Windows.Forms.Label
    Friend WithEvents rect_theta_label As System.Windows.Forms.Label
    Friend WithEvents rect_G_label As System.Windows.Forms.Label
    Friend WithEvents shape_x1 As System.Windows.Forms.ComboBox
    Friend WithEvents shape_y1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents flip_x_check As System.Windows.Forms.CheckBox
    Friend WithEvents flip_y_check As System.Windows.Forms.CheckBox
    Friend WithEvents d2 As System.Windows.Forms.ComboBox
    Friend WithEvents d1 As System.Windows.Forms.ComboBox
    Friend WithEvents modulus As System.Windows.Forms.ComboBox
    Friend WithEvents shear_modulus As System.Windows.Forms.ComboBox
    Friend WithEvents nu As System.Windows.Forms.ComboBox
End Class
