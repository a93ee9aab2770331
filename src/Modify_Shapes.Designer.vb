<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Modify_Shapes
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
        Me.Modify_Tab = New System.Windows.Forms.TabControl
        Me.Edit_Tab = New System.Windows.Forms.TabPage
        Me.edit_ok = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.edit_shape_list = New System.Windows.Forms.ComboBox
        Me.Translate_Tab = New System.Windows.Forms.TabPage
        Me.translate_y = New System.Windows.Forms.ComboBox
        Me.translate_x = New System.Windows.Forms.ComboBox
        Me.translate_y_label = New System.Windows.Forms.Label
        Me.translate_x_label = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.OK = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Translate_Shape_List = New System.Windows.Forms.ComboBox
        Me.Rotate_Tab = New System.Windows.Forms.TabPage
        Me.rotate_y = New System.Windows.Forms.ComboBox
        Me.rotate_y_label = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.rotate_x = New System.Windows.Forms.ComboBox
        Me.rotate_x_label = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.rotate_orient = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.rotate_theta = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.rotate_ok = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Rotate_Shape_List = New System.Windows.Forms.ComboBox
        Me.Flip_Tab = New System.Windows.Forms.TabPage
        Me.flip_ok = New System.Windows.Forms.Button
        Me.flip_plane = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.flip_y = New System.Windows.Forms.ComboBox
        Me.flip_y_label = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.flip_x = New System.Windows.Forms.ComboBox
        Me.flip_x_label = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Flip_Shape_List = New System.Windows.Forms.ComboBox
        Me.Copy_Tab = New System.Windows.Forms.TabPage
        Me.Label25 = New System.Windows.Forms.Label
        Me.copy_name = New System.Windows.Forms.TextBox
        Me.copy_y = New System.Windows.Forms.ComboBox
        Me.copy_x = New System.Windows.Forms.ComboBox
        Me.copy_y_label = New System.Windows.Forms.Label
        Me.copy_x_label = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.copy_ok = New System.Windows.Forms.Button
        Me.Label24 = New System.Windows.Forms.Label
        Me.Copy_Shape_List = New System.Windows.Forms.ComboBox
        Me.cancel = New System.Windows.Forms.Button
        Me.Modify_Tab.SuspendLayout()
        Me.Edit_Tab.SuspendLayout()
        Me.Translate_Tab.SuspendLayout()
        Me.Rotate_Tab.SuspendLayout()
        Me.Flip_Tab.SuspendLayout()
        Me.Copy_Tab.SuspendLayout()
        Me.SuspendLayout()
        '
        'Modify_Tab
        '
        Me.Modify_Tab.Controls.Add(Me.Edit_Tab)
        Me.Modify_Tab.Controls.Add(Me.Translate_Tab)
        Me.Modify_Tab.Controls.Add(Me.Rotate_Tab)
        Me.Modify_Tab.Controls.Add(Me.Flip_Tab)
        Me.Modify_Tab.Controls.Add(Me.Copy_Tab)
        Me.Modify_Tab.Location = New System.Drawing.Point(5, 12)
        Me.Modify_Tab.Name = "Modify_Tab"
        Me.Modify_Tab.SelectedIndex = 0
        Me.Modify_Tab.Size = New System.Drawing.Size(251, 382)
        Me.Modify_Tab.TabIndex = 0
        '
        'Edit_Tab
        '
        Me.Edit_Tab.Controls.Add(Me.edit_ok)
        Me.Edit_Tab.Controls.Add(Me.Label14)
        Me.Edit_Tab.Controls.Add(Me.edit_shape_list)
        Me.Edit_Tab.Location = New System.Drawing.Point(4, 22)
        Me.Edit_Tab.Name = "Edit_Tab"
        Me.Edit_Tab.Padding = New System.Windows.Forms.Padding(3)
        Me.Edit_Tab.Size = New System.Drawing.Size(243, 356)
        Me.Edit_Tab.TabIndex = 0
        Me.Edit_Tab.Text = "Edit"
        Me.Edit_Tab.UseVisualStyleBackColor = True
        '
        'edit_ok
        '
        Me.edit_ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edit_ok.Location = New System.Drawing.Point(92, 137)
        Me.edit_ok.Name = "edit_ok"
        Me.edit_ok.Size = New System.Drawing.Size(62, 32)
        Me.edit_ok.TabIndex = 95
        Me.edit_ok.Text = "EDIT"
        Me.edit_ok.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(48, 64)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(135, 16)
        Me.Label14.TabIndex = 94
        Me.Label14.Text = "Choose shape to edit:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edit_shape_list
        '
        Me.edit_shape_list.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.edit_shape_list.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edit_shape_list.FormattingEnabled = True
        Me.edit_shape_list.ItemHeight = 16
        Me.edit_shape_list.Location = New System.Drawing.Point(13, 91)
        Me.edit_shape_list.Name = "edit_shape_list"
        Me.edit_shape_list.Size = New System.Drawing.Size(214, 24)
        Me.edit_shape_list.TabIndex = 93
        '
        'Translate_Tab
        '
        Me.Translate_Tab.Controls.Add(Me.translate_y)
        Me.Translate_Tab.Controls.Add(Me.translate_x)
        Me.Translate_Tab.Controls.Add(Me.translate_y_label)
        Me.Translate_Tab.Controls.Add(Me.translate_x_label)
        Me.Translate_Tab.Controls.Add(Me.Label5)
        Me.Translate_Tab.Controls.Add(Me.Label4)
        Me.Translate_Tab.Controls.Add(Me.Label1)
        Me.Translate_Tab.Controls.Add(Me.OK)
        Me.Translate_Tab.Controls.Add(Me.Label6)
        Me.Translate_Tab.Controls.Add(Me.Translate_Shape_List)
        Me.Translate_Tab.Location = New System.Drawing.Point(4, 22)
        Me.Translate_Tab.Name = "Translate_Tab"
        Me.Translate_Tab.Padding = New System.Windows.Forms.Padding(3)
        Me.Translate_Tab.Size = New System.Drawing.Size(243, 356)
        Me.Translate_Tab.TabIndex = 1
        Me.Translate_Tab.Text = "Translate"
        Me.Translate_Tab.UseVisualStyleBackColor = True
        '
        'translate_y
        '
        Me.translate_y.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.translate_y.FormattingEnabled = True
        Me.translate_y.Items.AddRange(New Object() {"Choose 2 chart points"})
        Me.translate_y.Location = New System.Drawing.Point(53, 179)
        Me.translate_y.Name = "translate_y"
        Me.translate_y.Size = New System.Drawing.Size(132, 23)
        Me.translate_y.TabIndex = 64
        '
        'translate_x
        '
        Me.translate_x.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.translate_x.FormattingEnabled = True
        Me.translate_x.Items.AddRange(New Object() {"Choose 2 chart points"})
        Me.translate_x.Location = New System.Drawing.Point(53, 150)
        Me.translate_x.Name = "translate_x"
        Me.translate_x.Size = New System.Drawing.Size(132, 23)
        Me.translate_x.TabIndex = 63
        '
        'translate_y_label
        '
        Me.translate_y_label.AutoSize = True
        Me.translate_y_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.translate_y_label.Location = New System.Drawing.Point(273, 167)
        Me.translate_y_label.Name = "translate_y_label"
        Me.translate_y_label.Size = New System.Drawing.Size(23, 14)
        Me.translate_y_label.TabIndex = 62
        Me.translate_y_label.Text = "mm"
        '
        'translate_x_label
        '
        Me.translate_x_label.AutoSize = True
        Me.translate_x_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.translate_x_label.Location = New System.Drawing.Point(274, 137)
        Me.translate_x_label.Name = "translate_x_label"
        Me.translate_x_label.Size = New System.Drawing.Size(23, 14)
        Me.translate_x_label.TabIndex = 61
        Me.translate_x_label.Text = "mm"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(26, 181)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 19)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "dy"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(26, 151)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 19)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "dx"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(45, 123)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 16)
        Me.Label1.TabIndex = 58
        Me.Label1.Text = "Define translation vector:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OK
        '
        Me.OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.Location = New System.Drawing.Point(91, 242)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(62, 32)
        Me.OK.TabIndex = 56
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(31, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(179, 16)
        Me.Label6.TabIndex = 57
        Me.Label6.Text = "Choose shape(s) to translate:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Translate_Shape_List
        '
        Me.Translate_Shape_List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Translate_Shape_List.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Translate_Shape_List.FormattingEnabled = True
        Me.Translate_Shape_List.ItemHeight = 16
        Me.Translate_Shape_List.Location = New System.Drawing.Point(13, 65)
        Me.Translate_Shape_List.Name = "Translate_Shape_List"
        Me.Translate_Shape_List.Size = New System.Drawing.Size(214, 24)
        Me.Translate_Shape_List.TabIndex = 56
        '
        'Rotate_Tab
        '
        Me.Rotate_Tab.Controls.Add(Me.rotate_y)
        Me.Rotate_Tab.Controls.Add(Me.rotate_y_label)
        Me.Rotate_Tab.Controls.Add(Me.Label13)
        Me.Rotate_Tab.Controls.Add(Me.rotate_x)
        Me.Rotate_Tab.Controls.Add(Me.rotate_x_label)
        Me.Rotate_Tab.Controls.Add(Me.Label3)
        Me.Rotate_Tab.Controls.Add(Me.Label12)
        Me.Rotate_Tab.Controls.Add(Me.rotate_orient)
        Me.Rotate_Tab.Controls.Add(Me.Label8)
        Me.Rotate_Tab.Controls.Add(Me.Label7)
        Me.Rotate_Tab.Controls.Add(Me.rotate_theta)
        Me.Rotate_Tab.Controls.Add(Me.Label2)
        Me.Rotate_Tab.Controls.Add(Me.Label9)
        Me.Rotate_Tab.Controls.Add(Me.rotate_ok)
        Me.Rotate_Tab.Controls.Add(Me.Label10)
        Me.Rotate_Tab.Controls.Add(Me.Rotate_Shape_List)
        Me.Rotate_Tab.Location = New System.Drawing.Point(4, 22)
        Me.Rotate_Tab.Name = "Rotate_Tab"
        Me.Rotate_Tab.Size = New System.Drawing.Size(243, 356)
        Me.Rotate_Tab.TabIndex = 2
        Me.Rotate_Tab.Text = "Rotate"
        Me.Rotate_Tab.UseVisualStyleBackColor = True
        '
        'rotate_y
        '
        Me.rotate_y.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rotate_y.FormattingEnabled = True
        Me.rotate_y.Items.AddRange(New Object() {"Choose chart point"})
        Me.rotate_y.Location = New System.Drawing.Point(62, 133)
        Me.rotate_y.Name = "rotate_y"
        Me.rotate_y.Size = New System.Drawing.Size(112, 23)
        Me.rotate_y.TabIndex = 82
        '
        'rotate_y_label
        '
        Me.rotate_y_label.AutoSize = True
        Me.rotate_y_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rotate_y_label.Location = New System.Drawing.Point(265, 130)
        Me.rotate_y_label.Name = "rotate_y_label"
        Me.rotate_y_label.Size = New System.Drawing.Size(23, 14)
        Me.rotate_y_label.TabIndex = 81
        Me.rotate_y_label.Text = "mm"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(42, 134)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(18, 19)
        Me.Label13.TabIndex = 80
        Me.Label13.Text = "y"
        '
        'rotate_x
        '
        Me.rotate_x.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rotate_x.FormattingEnabled = True
        Me.rotate_x.Items.AddRange(New Object() {"Choose chart point"})
        Me.rotate_x.Location = New System.Drawing.Point(62, 104)
        Me.rotate_x.Name = "rotate_x"
        Me.rotate_x.Size = New System.Drawing.Size(112, 23)
        Me.rotate_x.TabIndex = 79
        '
        'rotate_x_label
        '
        Me.rotate_x_label.AutoSize = True
        Me.rotate_x_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rotate_x_label.Location = New System.Drawing.Point(265, 101)
        Me.rotate_x_label.Name = "rotate_x_label"
        Me.rotate_x_label.Size = New System.Drawing.Size(23, 14)
        Me.rotate_x_label.TabIndex = 78
        Me.rotate_x_label.Text = "mm"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(42, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 19)
        Me.Label3.TabIndex = 77
        Me.Label3.Text = "x"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label12.Location = New System.Drawing.Point(28, 207)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 20)
        Me.Label12.TabIndex = 76
        Me.Label12.Text = "q"
        '
        'rotate_orient
        '
        Me.rotate_orient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.rotate_orient.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rotate_orient.FormattingEnabled = True
        Me.rotate_orient.ItemHeight = 16
        Me.rotate_orient.Items.AddRange(New Object() {"clockwise", "counter clockwise"})
        Me.rotate_orient.Location = New System.Drawing.Point(51, 266)
        Me.rotate_orient.Name = "rotate_orient"
        Me.rotate_orient.Size = New System.Drawing.Size(133, 24)
        Me.rotate_orient.TabIndex = 75
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(36, 240)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(162, 16)
        Me.Label8.TabIndex = 74
        Me.Label8.Text = "Define direction of rotation:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(40, 174)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(144, 16)
        Me.Label7.TabIndex = 73
        Me.Label7.Text = "Define angle of rotation:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rotate_theta
        '
        Me.rotate_theta.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rotate_theta.FormattingEnabled = True
        Me.rotate_theta.Items.AddRange(New Object() {"Choose 3 chart points"})
        Me.rotate_theta.Location = New System.Drawing.Point(52, 204)
        Me.rotate_theta.Name = "rotate_theta"
        Me.rotate_theta.Size = New System.Drawing.Size(132, 23)
        Me.rotate_theta.TabIndex = 72
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(274, 201)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 14)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "deg"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(40, 76)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(149, 16)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "Define center of rotation:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rotate_ok
        '
        Me.rotate_ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rotate_ok.Location = New System.Drawing.Point(90, 306)
        Me.rotate_ok.Name = "rotate_ok"
        Me.rotate_ok.Size = New System.Drawing.Size(62, 32)
        Me.rotate_ok.TabIndex = 65
        Me.rotate_ok.Text = "OK"
        Me.rotate_ok.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(32, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(162, 16)
        Me.Label10.TabIndex = 67
        Me.Label10.Text = "Choose shape(s) to rotate:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Rotate_Shape_List
        '
        Me.Rotate_Shape_List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Rotate_Shape_List.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rotate_Shape_List.FormattingEnabled = True
        Me.Rotate_Shape_List.ItemHeight = 16
        Me.Rotate_Shape_List.Location = New System.Drawing.Point(14, 42)
        Me.Rotate_Shape_List.Name = "Rotate_Shape_List"
        Me.Rotate_Shape_List.Size = New System.Drawing.Size(214, 24)
        Me.Rotate_Shape_List.TabIndex = 66
        '
        'Flip_Tab
        '
        Me.Flip_Tab.Controls.Add(Me.flip_ok)
        Me.Flip_Tab.Controls.Add(Me.flip_plane)
        Me.Flip_Tab.Controls.Add(Me.Label19)
        Me.Flip_Tab.Controls.Add(Me.flip_y)
        Me.Flip_Tab.Controls.Add(Me.flip_y_label)
        Me.Flip_Tab.Controls.Add(Me.Label15)
        Me.Flip_Tab.Controls.Add(Me.flip_x)
        Me.Flip_Tab.Controls.Add(Me.flip_x_label)
        Me.Flip_Tab.Controls.Add(Me.Label17)
        Me.Flip_Tab.Controls.Add(Me.Label18)
        Me.Flip_Tab.Controls.Add(Me.Label11)
        Me.Flip_Tab.Controls.Add(Me.Flip_Shape_List)
        Me.Flip_Tab.Location = New System.Drawing.Point(4, 22)
        Me.Flip_Tab.Name = "Flip_Tab"
        Me.Flip_Tab.Padding = New System.Windows.Forms.Padding(3)
        Me.Flip_Tab.Size = New System.Drawing.Size(243, 356)
        Me.Flip_Tab.TabIndex = 3
        Me.Flip_Tab.Text = "Flip"
        Me.Flip_Tab.UseVisualStyleBackColor = True
        '
        'flip_ok
        '
        Me.flip_ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flip_ok.Location = New System.Drawing.Point(98, 266)
        Me.flip_ok.Name = "flip_ok"
        Me.flip_ok.Size = New System.Drawing.Size(62, 32)
        Me.flip_ok.TabIndex = 92
        Me.flip_ok.Text = "OK"
        Me.flip_ok.UseVisualStyleBackColor = True
        '
        'flip_plane
        '
        Me.flip_plane.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.flip_plane.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flip_plane.FormattingEnabled = True
        Me.flip_plane.ItemHeight = 16
        Me.flip_plane.Items.AddRange(New Object() {"Horizontal", "Vertical"})
        Me.flip_plane.Location = New System.Drawing.Point(62, 118)
        Me.flip_plane.Name = "flip_plane"
        Me.flip_plane.Size = New System.Drawing.Size(133, 24)
        Me.flip_plane.TabIndex = 91
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(47, 92)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(181, 16)
        Me.Label19.TabIndex = 90
        Me.Label19.Text = "Define orientation of flip plane:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'flip_y
        '
        Me.flip_y.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flip_y.FormattingEnabled = True
        Me.flip_y.Items.AddRange(New Object() {"Choose chart point"})
        Me.flip_y.Location = New System.Drawing.Point(69, 220)
        Me.flip_y.Name = "flip_y"
        Me.flip_y.Size = New System.Drawing.Size(112, 23)
        Me.flip_y.TabIndex = 89
        '
        'flip_y_label
        '
        Me.flip_y_label.AutoSize = True
        Me.flip_y_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flip_y_label.Location = New System.Drawing.Point(264, 212)
        Me.flip_y_label.Name = "flip_y_label"
        Me.flip_y_label.Size = New System.Drawing.Size(23, 14)
        Me.flip_y_label.TabIndex = 88
        Me.flip_y_label.Text = "mm"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(49, 221)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(18, 19)
        Me.Label15.TabIndex = 87
        Me.Label15.Text = "y"
        '
        'flip_x
        '
        Me.flip_x.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flip_x.FormattingEnabled = True
        Me.flip_x.Items.AddRange(New Object() {"Choose chart point"})
        Me.flip_x.Location = New System.Drawing.Point(69, 191)
        Me.flip_x.Name = "flip_x"
        Me.flip_x.Size = New System.Drawing.Size(112, 23)
        Me.flip_x.TabIndex = 86
        '
        'flip_x_label
        '
        Me.flip_x_label.AutoSize = True
        Me.flip_x_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flip_x_label.Location = New System.Drawing.Point(264, 183)
        Me.flip_x_label.Name = "flip_x_label"
        Me.flip_x_label.Size = New System.Drawing.Size(23, 14)
        Me.flip_x_label.TabIndex = 85
        Me.flip_x_label.Text = "mm"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(49, 192)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(18, 19)
        Me.Label17.TabIndex = 84
        Me.Label17.Text = "x"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(47, 161)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(149, 16)
        Me.Label18.TabIndex = 83
        Me.Label18.Text = "Define point in flip plane:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(47, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(145, 16)
        Me.Label11.TabIndex = 59
        Me.Label11.Text = "Choose shape(s) to flip:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Flip_Shape_List
        '
        Me.Flip_Shape_List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Flip_Shape_List.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Flip_Shape_List.FormattingEnabled = True
        Me.Flip_Shape_List.ItemHeight = 16
        Me.Flip_Shape_List.Location = New System.Drawing.Point(12, 55)
        Me.Flip_Shape_List.Name = "Flip_Shape_List"
        Me.Flip_Shape_List.Size = New System.Drawing.Size(214, 24)
        Me.Flip_Shape_List.TabIndex = 58
        '
        'Copy_Tab
        '
        Me.Copy_Tab.Controls.Add(Me.Label25)
        Me.Copy_Tab.Controls.Add(Me.copy_name)
        Me.Copy_Tab.Controls.Add(Me.copy_y)
        Me.Copy_Tab.Controls.Add(Me.copy_x)
        Me.Copy_Tab.Controls.Add(Me.copy_y_label)
        Me.Copy_Tab.Controls.Add(Me.copy_x_label)
        Me.Copy_Tab.Controls.Add(Me.Label21)
        Me.Copy_Tab.Controls.Add(Me.Label22)
        Me.Copy_Tab.Controls.Add(Me.Label23)
        Me.Copy_Tab.Controls.Add(Me.copy_ok)
        Me.Copy_Tab.Controls.Add(Me.Label24)
        Me.Copy_Tab.Controls.Add(Me.Copy_Shape_List)
        Me.Copy_Tab.Location = New System.Drawing.Point(4, 22)
        Me.Copy_Tab.Name = "Copy_Tab"
        Me.Copy_Tab.Padding = New System.Windows.Forms.Padding(3)
        Me.Copy_Tab.Size = New System.Drawing.Size(243, 356)
        Me.Copy_Tab.TabIndex = 4
        Me.Copy_Tab.Text = "Copy"
        Me.Copy_Tab.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(31, 193)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(173, 16)
        Me.Label25.TabIndex = 76
        Me.Label25.Text = "Define name for shape copy:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'copy_name
        '
        Me.copy_name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.copy_name.Location = New System.Drawing.Point(52, 221)
        Me.copy_name.Name = "copy_name"
        Me.copy_name.Size = New System.Drawing.Size(134, 21)
        Me.copy_name.TabIndex = 75
        '
        'copy_y
        '
        Me.copy_y.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.copy_y.FormattingEnabled = True
        Me.copy_y.Items.AddRange(New Object() {"Choose 2 chart points"})
        Me.copy_y.Location = New System.Drawing.Point(47, 146)
        Me.copy_y.Name = "copy_y"
        Me.copy_y.Size = New System.Drawing.Size(132, 23)
        Me.copy_y.TabIndex = 74
        '
        'copy_x
        '
        Me.copy_x.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.copy_x.FormattingEnabled = True
        Me.copy_x.Items.AddRange(New Object() {"Choose 2 chart points"})
        Me.copy_x.Location = New System.Drawing.Point(47, 117)
        Me.copy_x.Name = "copy_x"
        Me.copy_x.Size = New System.Drawing.Size(132, 23)
        Me.copy_x.TabIndex = 73
        '
        'copy_y_label
        '
        Me.copy_y_label.AutoSize = True
        Me.copy_y_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.copy_y_label.Location = New System.Drawing.Point(269, 144)
        Me.copy_y_label.Name = "copy_y_label"
        Me.copy_y_label.Size = New System.Drawing.Size(23, 14)
        Me.copy_y_label.TabIndex = 72
        Me.copy_y_label.Text = "mm"
        '
        'copy_x_label
        '
        Me.copy_x_label.AutoSize = True
        Me.copy_x_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.copy_x_label.Location = New System.Drawing.Point(270, 114)
        Me.copy_x_label.Name = "copy_x_label"
        Me.copy_x_label.Size = New System.Drawing.Size(23, 14)
        Me.copy_x_label.TabIndex = 71
        Me.copy_x_label.Text = "mm"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(20, 148)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(28, 19)
        Me.Label21.TabIndex = 70
        Me.Label21.Text = "dy"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(20, 118)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(28, 19)
        Me.Label22.TabIndex = 69
        Me.Label22.Text = "dx"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(55, 90)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(121, 16)
        Me.Label23.TabIndex = 68
        Me.Label23.Text = "Define offset vector:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'copy_ok
        '
        Me.copy_ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.copy_ok.Location = New System.Drawing.Point(87, 270)
        Me.copy_ok.Name = "copy_ok"
        Me.copy_ok.Size = New System.Drawing.Size(62, 32)
        Me.copy_ok.TabIndex = 65
        Me.copy_ok.Text = "OK"
        Me.copy_ok.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(31, 23)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(157, 16)
        Me.Label24.TabIndex = 67
        Me.Label24.Text = "Choose shape(s) to copy:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Copy_Shape_List
        '
        Me.Copy_Shape_List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Copy_Shape_List.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copy_Shape_List.FormattingEnabled = True
        Me.Copy_Shape_List.ItemHeight = 16
        Me.Copy_Shape_List.Location = New System.Drawing.Point(13, 50)
        Me.Copy_Shape_List.Name = "Copy_Shape_List"
        Me.Copy_Shape_List.Size = New System.Drawing.Size(214, 24)
        Me.Copy_Shape_List.TabIndex = 66
        '
        'cancel
        '
        Me.cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancel.Location = New System.Drawing.Point(95, 402)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(62, 32)
        Me.cancel.TabIndex = 55
        Me.cancel.Text = "CANCEL"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'Modify_Shapes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(257, 444)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.Modify_Tab)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Modify_Shapes"
        Me.Text = "Modify Shapes"
        Me.Modify_Tab.ResumeLayout(False)
        Me.Edit_Tab.ResumeLayout(False)
        Me.Edit_Tab.PerformLayout()
        Me.Translate_Tab.ResumeLayout(False)
        Me.Translate_Tab.PerformLayout()
        Me.Rotate_Tab.ResumeLayout(False)
        Me.Rotate_Tab.PerformLayout()
        Me.Flip_Tab.ResumeLayout(False)
        Me.Flip_Tab.PerformLayout()
        Me.Copy_Tab.ResumeLayout(False)
        Me.Copy_Tab.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Modify_Tab As System.Windows.Forms.TabControl
    Friend WithEvents Edit_Tab As System.Windows.Forms.TabPage
    Friend WithEvents Translate_Tab As System.Windows.Forms.TabPage
    Friend WithEvents Rotate_Tab As System.Windows.Forms.TabPage
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Translate_Shape_List As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents translate_y As System.Windows.Forms.ComboBox
    Friend WithEvents translate_x As System.Windows.Forms.ComboBox
    Friend WithEvents translate_y_label As System.Windows.Forms.Label
    Friend WithEvents translate_x_label As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rotate_orient As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents rotate_theta As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents rotate_ok As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Rotate_Shape_List As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents rotate_y As System.Windows.Forms.ComboBox
    Friend WithEvents rotate_y_label As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents rotate_x As System.Windows.Forms.ComboBox
    Friend WithEvents rotate_x_label As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Flip_Tab As System.Windows.Forms.TabPage
    Friend WithEvents flip_plane As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents flip_y As System.Windows.Forms.ComboBox
    Friend WithEvents flip_y_label As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents flip_x As System.Windows.Forms.ComboBox
    Friend WithEvents flip_x_label As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Flip_Shape_List As System.Windows.Forms.ComboBox
    Friend WithEvents flip_ok As System.Windows.Forms.Button
    Friend WithEvents edit_ok As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents edit_shape_list As System.Windows.Forms.ComboBox
    Friend WithEvents Copy_Tab As System.Windows.Forms.TabPage
    Friend WithEvents copy_y As System.Windows.Forms.ComboBox
    Friend WithEvents copy_x As System.Windows.Forms.ComboBox
    Friend WithEvents copy_y_label As System.Windows.Forms.Label
    Friend WithEvents copy_x_label As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents copy_ok As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Copy_Shape_List As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents copy_name As System.Windows.Forms.TextBox
End Class
