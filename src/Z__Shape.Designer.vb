<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Z__Shape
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Z__Shape))
        Me.shape_r4 = New System.Windows.Forms.ComboBox()
        Me.shape_r3 = New System.Windows.Forms.ComboBox()
        Me.r4_label = New System.Windows.Forms.Label()
        Me.r3_label = New System.Windows.Forms.Label()
        Me.shapsdf = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.L3_label = New System.Windows.Forms.Label()
        Me.L2_label = New System.Windows.Forms.Label()
        Me.L1_label = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.shape_L3 = New System.Windows.Forms.TextBox()
        Me.t3_label = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.shape_t3 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.theta_global = New System.Windows.Forms.TextBox()
        Me.shape_r2 = New System.Windows.Forms.ComboBox()
        Me.shape_r1 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.t2_label = New System.Windows.Forms.Label()
        Me.t1_label = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.shape_t2 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.shape_t1 = New System.Windows.Forms.TextBox()
        Me.r2_label = New System.Windows.Forms.Label()
        Me.r1_label = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.flip_y_check = New System.Windows.Forms.CheckBox()
        Me.flip_x_check = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.shape_y1 = New System.Windows.Forms.ComboBox()
        Me.shape_x1 = New System.Windows.Forms.ComboBox()
        Me.rect_G_label = New System.Windows.Forms.Label()
        Me.rect_E_label = New System.Windows.Forms.Label()
        Me.y1_label = New System.Windows.Forms.Label()
        Me.x1_label = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.shape_L2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.shape_L1 = New System.Windows.Forms.TextBox()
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
        Me.nu = New System.Windows.Forms.ComboBox()
        Me.shear_modulus = New System.Windows.Forms.ComboBox()
        Me.modulus = New System.Windows.Forms.ComboBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'shape_r4
        '
        Me.shape_r4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.shape_r4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_r4.FormattingEnabled = True
        Me.shape_r4.Items.AddRange(New Object() {"r3 + t1", "No Radius"})
        Me.shape_r4.Location = New System.Drawing.Point(488, 635)
        Me.shape_r4.Name = "shape_r4"
        Me.shape_r4.Size = New System.Drawing.Size(112, 23)
        Me.shape_r4.TabIndex = 224
        '
        'shape_r3
        '
        Me.shape_r3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_r3.FormattingEnabled = True
        Me.shape_r3.Items.AddRange(New Object() {"No Radius"})
        Me.shape_r3.Location = New System.Drawing.Point(488, 606)
        Me.shape_r3.Name = "shape_r3"
        Me.shape_r3.Size = New System.Drawing.Size(112, 23)
        Me.shape_r3.TabIndex = 223
        '
        'r4_label
        '
        Me.r4_label.AutoSize = True
        Me.r4_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r4_label.Location = New System.Drawing.Point(599, 640)
        Me.r4_label.Name = "r4_label"
        Me.r4_label.Size = New System.Drawing.Size(23, 14)
        Me.r4_label.TabIndex = 222
        Me.r4_label.Text = "mm"
        '
        'r3_label
        '
        Me.r3_label.AutoSize = True
        Me.r3_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r3_label.Location = New System.Drawing.Point(599, 610)
        Me.r3_label.Name = "r3_label"
        Me.r3_label.Size = New System.Drawing.Size(23, 14)
        Me.r3_label.TabIndex = 221
        Me.r3_label.Text = "mm"
        '
        'shapsdf
        '
        Me.shapsdf.AutoSize = True
        Me.shapsdf.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shapsdf.Location = New System.Drawing.Point(464, 638)
        Me.shapsdf.Name = "shapsdf"
        Me.shapsdf.Size = New System.Drawing.Size(24, 19)
        Me.shapsdf.TabIndex = 220
        Me.shapsdf.Text = "r4"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(464, 608)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(24, 19)
        Me.Label29.TabIndex = 219
        Me.Label29.Text = "r3"
        '
        'L3_label
        '
        Me.L3_label.AutoSize = True
        Me.L3_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L3_label.Location = New System.Drawing.Point(385, 632)
        Me.L3_label.Name = "L3_label"
        Me.L3_label.Size = New System.Drawing.Size(23, 14)
        Me.L3_label.TabIndex = 218
        Me.L3_label.Text = "mm"
        '
        'L2_label
        '
        Me.L2_label.AutoSize = True
        Me.L2_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L2_label.Location = New System.Drawing.Point(385, 592)
        Me.L2_label.Name = "L2_label"
        Me.L2_label.Size = New System.Drawing.Size(23, 14)
        Me.L2_label.TabIndex = 217
        Me.L2_label.Text = "mm"
        '
        'L1_label
        '
        Me.L1_label.AutoSize = True
        Me.L1_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L1_label.Location = New System.Drawing.Point(385, 552)
        Me.L1_label.Name = "L1_label"
        Me.L1_label.Size = New System.Drawing.Size(23, 14)
        Me.L1_label.TabIndex = 216
        Me.L1_label.Text = "mm"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(252, 630)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(28, 19)
        Me.Label21.TabIndex = 215
        Me.Label21.Text = "L3"
        '
        'shape_L3
        '
        Me.shape_L3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_L3.Location = New System.Drawing.Point(281, 626)
        Me.shape_L3.Name = "shape_L3"
        Me.shape_L3.Size = New System.Drawing.Size(100, 26)
        Me.shape_L3.TabIndex = 214
        '
        't3_label
        '
        Me.t3_label.AutoSize = True
        Me.t3_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t3_label.Location = New System.Drawing.Point(179, 632)
        Me.t3_label.Name = "t3_label"
        Me.t3_label.Size = New System.Drawing.Size(23, 14)
        Me.t3_label.TabIndex = 213
        Me.t3_label.Text = "mm"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(50, 630)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(23, 19)
        Me.Label22.TabIndex = 212
        Me.Label22.Text = "t3"
        '
        'shape_t3
        '
        Me.shape_t3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_t3.Location = New System.Drawing.Point(74, 626)
        Me.shape_t3.Name = "shape_t3"
        Me.shape_t3.Size = New System.Drawing.Size(100, 26)
        Me.shape_t3.TabIndex = 211
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(60, 684)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(107, 16)
        Me.Label15.TabIndex = 210
        Me.Label15.Text = "Global Rotation"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(273, 685)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 14)
        Me.Label14.TabIndex = 209
        Me.Label14.Text = "deg"
        '
        'theta_global
        '
        Me.theta_global.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.theta_global.Location = New System.Drawing.Point(169, 679)
        Me.theta_global.Name = "theta_global"
        Me.theta_global.Size = New System.Drawing.Size(100, 26)
        Me.theta_global.TabIndex = 208
        '
        'shape_r2
        '
        Me.shape_r2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.shape_r2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_r2.FormattingEnabled = True
        Me.shape_r2.Items.AddRange(New Object() {"r1 + t1", "No Radius"})
        Me.shape_r2.Location = New System.Drawing.Point(488, 575)
        Me.shape_r2.Name = "shape_r2"
        Me.shape_r2.Size = New System.Drawing.Size(112, 23)
        Me.shape_r2.TabIndex = 207
        '
        'shape_r1
        '
        Me.shape_r1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_r1.FormattingEnabled = True
        Me.shape_r1.Items.AddRange(New Object() {"No Radius"})
        Me.shape_r1.Location = New System.Drawing.Point(488, 546)
        Me.shape_r1.Name = "shape_r1"
        Me.shape_r1.Size = New System.Drawing.Size(112, 23)
        Me.shape_r1.TabIndex = 206
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(40, 524)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(589, 20)
        Me.Label20.TabIndex = 205
        Me.Label20.Text = "--------------------------------------------------------------------------------" & _
    "------------------------------------"
        '
        't2_label
        '
        Me.t2_label.AutoSize = True
        Me.t2_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t2_label.Location = New System.Drawing.Point(179, 592)
        Me.t2_label.Name = "t2_label"
        Me.t2_label.Size = New System.Drawing.Size(23, 14)
        Me.t2_label.TabIndex = 204
        Me.t2_label.Text = "mm"
        '
        't1_label
        '
        Me.t1_label.AutoSize = True
        Me.t1_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t1_label.Location = New System.Drawing.Point(179, 552)
        Me.t1_label.Name = "t1_label"
        Me.t1_label.Size = New System.Drawing.Size(23, 14)
        Me.t1_label.TabIndex = 203
        Me.t1_label.Text = "mm"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(50, 590)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(23, 19)
        Me.Label18.TabIndex = 202
        Me.Label18.Text = "t2"
        '
        'shape_t2
        '
        Me.shape_t2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_t2.Location = New System.Drawing.Point(74, 586)
        Me.shape_t2.Name = "shape_t2"
        Me.shape_t2.Size = New System.Drawing.Size(100, 26)
        Me.shape_t2.TabIndex = 201
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(50, 550)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(23, 19)
        Me.Label19.TabIndex = 200
        Me.Label19.Text = "t1"
        '
        'shape_t1
        '
        Me.shape_t1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_t1.Location = New System.Drawing.Point(74, 546)
        Me.shape_t1.Name = "shape_t1"
        Me.shape_t1.Size = New System.Drawing.Size(100, 26)
        Me.shape_t1.TabIndex = 199
        '
        'r2_label
        '
        Me.r2_label.AutoSize = True
        Me.r2_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r2_label.Location = New System.Drawing.Point(599, 580)
        Me.r2_label.Name = "r2_label"
        Me.r2_label.Size = New System.Drawing.Size(23, 14)
        Me.r2_label.TabIndex = 198
        Me.r2_label.Text = "mm"
        '
        'r1_label
        '
        Me.r1_label.AutoSize = True
        Me.r1_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r1_label.Location = New System.Drawing.Point(599, 550)
        Me.r1_label.Name = "r1_label"
        Me.r1_label.Size = New System.Drawing.Size(23, 14)
        Me.r1_label.TabIndex = 197
        Me.r1_label.Text = "mm"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(464, 578)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 19)
        Me.Label16.TabIndex = 196
        Me.Label16.Text = "r2"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(464, 548)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 19)
        Me.Label17.TabIndex = 195
        Me.Label17.Text = "r1"
        '
        'flip_y_check
        '
        Me.flip_y_check.AutoSize = True
        Me.flip_y_check.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flip_y_check.Location = New System.Drawing.Point(488, 681)
        Me.flip_y_check.Name = "flip_y_check"
        Me.flip_y_check.Size = New System.Drawing.Size(74, 23)
        Me.flip_y_check.TabIndex = 194
        Me.flip_y_check.Text = "Flip -y"
        Me.flip_y_check.UseVisualStyleBackColor = True
        '
        'flip_x_check
        '
        Me.flip_x_check.AutoSize = True
        Me.flip_x_check.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flip_x_check.Location = New System.Drawing.Point(375, 681)
        Me.flip_x_check.Name = "flip_x_check"
        Me.flip_x_check.Size = New System.Drawing.Size(74, 23)
        Me.flip_x_check.TabIndex = 193
        Me.flip_x_check.Text = "Flip -x"
        Me.flip_x_check.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(40, 706)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(589, 20)
        Me.Label13.TabIndex = 192
        Me.Label13.Text = "--------------------------------------------------------------------------------" & _
    "------------------------------------"
        '
        'shape_y1
        '
        Me.shape_y1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_y1.FormattingEnabled = True
        Me.shape_y1.Items.AddRange(New Object() {"Choose chart point"})
        Me.shape_y1.Location = New System.Drawing.Point(155, 488)
        Me.shape_y1.Name = "shape_y1"
        Me.shape_y1.Size = New System.Drawing.Size(112, 23)
        Me.shape_y1.TabIndex = 191
        '
        'shape_x1
        '
        Me.shape_x1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_x1.FormattingEnabled = True
        Me.shape_x1.Items.AddRange(New Object() {"Choose chart point"})
        Me.shape_x1.Location = New System.Drawing.Point(155, 451)
        Me.shape_x1.Name = "shape_x1"
        Me.shape_x1.Size = New System.Drawing.Size(112, 23)
        Me.shape_x1.TabIndex = 190
        '
        'rect_G_label
        '
        Me.rect_G_label.AutoSize = True
        Me.rect_G_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rect_G_label.Location = New System.Drawing.Point(508, 474)
        Me.rect_G_label.Name = "rect_G_label"
        Me.rect_G_label.Size = New System.Drawing.Size(27, 14)
        Me.rect_G_label.TabIndex = 189
        Me.rect_G_label.Text = "GPa"
        '
        'rect_E_label
        '
        Me.rect_E_label.AutoSize = True
        Me.rect_E_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rect_E_label.Location = New System.Drawing.Point(508, 443)
        Me.rect_E_label.Name = "rect_E_label"
        Me.rect_E_label.Size = New System.Drawing.Size(27, 14)
        Me.rect_E_label.TabIndex = 188
        Me.rect_E_label.Text = "GPa"
        '
        'y1_label
        '
        Me.y1_label.AutoSize = True
        Me.y1_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.y1_label.Location = New System.Drawing.Point(269, 492)
        Me.y1_label.Name = "y1_label"
        Me.y1_label.Size = New System.Drawing.Size(23, 14)
        Me.y1_label.TabIndex = 187
        Me.y1_label.Text = "mm"
        '
        'x1_label
        '
        Me.x1_label.AutoSize = True
        Me.x1_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.x1_label.Location = New System.Drawing.Point(269, 455)
        Me.x1_label.Name = "x1_label"
        Me.x1_label.Size = New System.Drawing.Size(23, 14)
        Me.x1_label.TabIndex = 186
        Me.x1_label.Text = "mm"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(379, 473)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 19)
        Me.Label7.TabIndex = 185
        Me.Label7.Text = "G"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label10.Location = New System.Drawing.Point(380, 505)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 20)
        Me.Label10.TabIndex = 183
        Me.Label10.Text = "n"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(40, 657)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(589, 20)
        Me.Label6.TabIndex = 181
        Me.Label6.Text = "--------------------------------------------------------------------------------" & _
    "------------------------------------"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(380, 439)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 19)
        Me.Label11.TabIndex = 180
        Me.Label11.Text = "E"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(252, 590)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 19)
        Me.Label8.TabIndex = 178
        Me.Label8.Text = "L2"
        '
        'shape_L2
        '
        Me.shape_L2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_L2.Location = New System.Drawing.Point(281, 586)
        Me.shape_L2.Name = "shape_L2"
        Me.shape_L2.Size = New System.Drawing.Size(100, 26)
        Me.shape_L2.TabIndex = 177
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(252, 550)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 19)
        Me.Label9.TabIndex = 176
        Me.Label9.Text = "L1"
        '
        'shape_L1
        '
        Me.shape_L1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_L1.Location = New System.Drawing.Point(281, 546)
        Me.shape_L1.Name = "shape_L1"
        Me.shape_L1.Size = New System.Drawing.Size(100, 26)
        Me.shape_L1.TabIndex = 175
        '
        'cancel
        '
        Me.cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancel.Location = New System.Drawing.Point(443, 727)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(119, 36)
        Me.cancel.TabIndex = 174
        Me.cancel.Text = "CANCEL"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'clear
        '
        Me.clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clear.Location = New System.Drawing.Point(275, 727)
        Me.clear.Name = "clear"
        Me.clear.Size = New System.Drawing.Size(119, 36)
        Me.clear.TabIndex = 173
        Me.clear.Text = "CLEAR"
        Me.clear.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ok.Location = New System.Drawing.Point(105, 727)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(119, 36)
        Me.ok.TabIndex = 172
        Me.ok.Text = "OK"
        Me.ok.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(131, 490)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 19)
        Me.Label5.TabIndex = 171
        Me.Label5.Text = "y1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(131, 453)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 19)
        Me.Label4.TabIndex = 170
        Me.Label4.Text = "x1"
        '
        'color_list
        '
        Me.color_list.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.color_list.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.color_list.FormattingEnabled = True
        Me.color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})
        Me.color_list.Location = New System.Drawing.Point(409, 386)
        Me.color_list.Name = "color_list"
        Me.color_list.Size = New System.Drawing.Size(134, 26)
        Me.color_list.TabIndex = 169
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(359, 390)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 19)
        Me.Label3.TabIndex = 168
        Me.Label3.Text = "color"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(40, 415)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(589, 20)
        Me.Label2.TabIndex = 167
        Me.Label2.Text = "--------------------------------------------------------------------------------" & _
    "------------------------------------"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(94, 390)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 19)
        Me.Label1.TabIndex = 166
        Me.Label1.Text = "name"
        '
        'shape_name
        '
        Me.shape_name.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_name.Location = New System.Drawing.Point(147, 386)
        Me.shape_name.Name = "shape_name"
        Me.shape_name.Size = New System.Drawing.Size(134, 26)
        Me.shape_name.TabIndex = 165
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(9, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(652, 363)
        Me.PictureBox1.TabIndex = 164
        Me.PictureBox1.TabStop = False
        '
        'nu
        '
        Me.nu.DropDownHeight = 100
        Me.nu.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nu.FormattingEnabled = True
        Me.nu.IntegralHeight = False
        Me.nu.Location = New System.Drawing.Point(400, 504)
        Me.nu.Name = "nu"
        Me.nu.Size = New System.Drawing.Size(105, 23)
        Me.nu.TabIndex = 227
        '
        'shear_modulus
        '
        Me.shear_modulus.DropDownHeight = 100
        Me.shear_modulus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shear_modulus.FormattingEnabled = True
        Me.shear_modulus.IntegralHeight = False
        Me.shear_modulus.Location = New System.Drawing.Point(400, 470)
        Me.shear_modulus.Name = "shear_modulus"
        Me.shear_modulus.Size = New System.Drawing.Size(105, 23)
        Me.shear_modulus.TabIndex = 226
        '
        'modulus
        '
        Me.modulus.DropDownHeight = 100
        Me.modulus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.modulus.FormattingEnabled = True
        Me.modulus.IntegralHeight = False
        Me.modulus.Location = New System.Drawing.Point(400, 436)
        Me.modulus.Name = "modulus"
        Me.modulus.Size = New System.Drawing.Size(105, 23)
        Me.modulus.TabIndex = 225
        '
        'Z__Shape
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(670, 775)
        Me.Controls.Add(Me.nu)
        Me.Controls.Add(Me.shear_modulus)
        Me.Controls.Add(Me.modulus)
        Me.Controls.Add(Me.shape_r4)
        Me.Controls.Add(Me.shape_r3)
        Me.Controls.Add(Me.r4_label)
        Me.Controls.Add(Me.r3_label)
        Me.Controls.Add(Me.shapsdf)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.L3_label)
        Me.Controls.Add(Me.L2_label)
        Me.Controls.Add(Me.L1_label)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.shape_L3)
        Me.Controls.Add(Me.t3_label)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.shape_t3)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.theta_global)
        Me.Controls.Add(Me.shape_r2)
        Me.Controls.Add(Me.shape_r1)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.t2_label)
        Me.Controls.Add(Me.t1_label)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.shape_t2)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.shape_t1)
        Me.Controls.Add(Me.r2_label)
        Me.Controls.Add(Me.r1_label)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.flip_y_check)
        Me.Controls.Add(Me.flip_x_check)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.shape_y1)
        Me.Controls.Add(Me.shape_x1)
        Me.Controls.Add(Me.rect_G_label)
        Me.Controls.Add(Me.rect_E_label)
        Me.Controls.Add(Me.y1_label)
        Me.Controls.Add(Me.x1_label)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.shape_L2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.shape_L1)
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
        Me.Name = "Z__Shape"
        Me.Text = "Enter Z Shape Properties"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents shape_r4 As System.Windows.Forms.ComboBox
    Friend WithEvents shape_r3 As System.Windows.Forms.ComboBox
    Friend WithEvents r4_label As System.Windows.Forms.Label
    Friend WithEvents r3_label As System.Windows.Forms.Label
    Friend WithEvents shapsdf As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents L3_label As System.Windows.Forms.Label
    Friend WithEvents L2_label As System.Windows.Forms.Label
    Friend WithEvents L1_label As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents shape_L3 As System.Windows.Forms.TextBox
    Friend WithEvents t3_label As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents shape_t3 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents theta_global As System.Windows.Forms.TextBox
    Friend WithEvents shape_r2 As System.Windows.Forms.ComboBox
    Friend WithEvents shape_r1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents t2_label As System.Windows.Forms.Label
    Friend WithEvents t1_label As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents shape_t2 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents shape_t1 As System.Windows.Forms.TextBox
    Friend WithEvents r2_label As System.Windows.Forms.Label
    Friend WithEvents r1_label As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents flip_y_check As System.Windows.Forms.CheckBox
    Friend WithEvents flip_x_check As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents shape_y1 As System.Windows.Forms.ComboBox
    Friend WithEvents shape_x1 As System.Windows.Forms.ComboBox
    Friend WithEvents rect_G_label As System.Windows.Forms.Label
    Friend WithEvents rect_E_label As System.Windows.Forms.Label
    Friend WithEvents y1_label As System.Windows.Forms.Label
    Friend WithEvents x1_label As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents shape_L2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents shape_L1 As System.Windows.Forms.TextBox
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
    Friend WithEvents nu As System.Windows.Forms.ComboBox
    Friend WithEvents shear_modulus As System.Windows.Forms.ComboBox
    Friend WithEvents modulus As System.Windows.Forms.ComboBox
End Class
