<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Polygon__Shape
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Polygon__Shape))
        DataGridViewCellStyle1 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.G_label = New System.Windows.Forms.Label()
        Me.E_label = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cancel = New System.Windows.Forms.Button()
        Me.clear = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        Me.color_list = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.shape_name = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.points_table = New System.Windows.Forms.DataGridView()
        Me.Pt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Import_File_Button = New System.Windows.Forms.Button()
        Me.button_pick_polygon_points = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.nu = New System.Windows.Forms.ComboBox()
        Me.shear_modulus = New System.Windows.Forms.ComboBox()
        Me.modulus = New System.Windows.Forms.ComboBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.points_table, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(298, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(391, 517)
        Me.PictureBox1.TabIndex = 44
        Me.PictureBox1.TabStop = False
        '
        'G_label
        '
        Me.G_label.AutoSize = True
        Me.G_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G_label.Location = New System.Drawing.Point(408, 622)
        Me.G_label.Name = "G_label"
        Me.G_label.Size = New System.Drawing.Size(27, 14)
        Me.G_label.TabIndex = 97
        Me.G_label.Text = "GPa"
        '
        'E_label
        '
        Me.E_label.AutoSize = True
        Me.E_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.E_label.Location = New System.Drawing.Point(235, 622)
        Me.E_label.Name = "E_label"
        Me.E_label.Size = New System.Drawing.Size(27, 14)
        Me.E_label.TabIndex = 96
        Me.E_label.Text = "GPa"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(279, 621)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 19)
        Me.Label7.TabIndex = 92
        Me.Label7.Text = "G"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label10.Location = New System.Drawing.Point(466, 618)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 20)
        Me.Label10.TabIndex = 90
        Me.Label10.Text = "n"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(56, 649)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(589, 20)
        Me.Label6.TabIndex = 88
        Me.Label6.Text = "--------------------------------------------------------------------------------------------------------------------"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(108, 621)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 19)
        Me.Label11.TabIndex = 87
        Me.Label11.Text = "E"
        '
        'cancel
        '
        Me.cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancel.Location = New System.Drawing.Point(459, 678)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(119, 36)
        Me.cancel.TabIndex = 83
        Me.cancel.Text = "CANCEL"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'clear
        '
        Me.clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clear.Location = New System.Drawing.Point(291, 678)
        Me.clear.Name = "clear"
        Me.clear.Size = New System.Drawing.Size(119, 36)
        Me.clear.TabIndex = 82
        Me.clear.Text = "CLEAR"
        Me.clear.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ok.Location = New System.Drawing.Point(121, 678)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(119, 36)
        Me.ok.TabIndex = 81
        Me.ok.Text = "OK"
        Me.ok.UseVisualStyleBackColor = True
        '
        'color_list
        '
        Me.color_list.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.color_list.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.color_list.FormattingEnabled = True
        Me.color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})
        Me.color_list.Location = New System.Drawing.Point(440, 553)
        Me.color_list.Name = "color_list"
        Me.color_list.Size = New System.Drawing.Size(134, 26)
        Me.color_list.TabIndex = 80
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(390, 557)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 19)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "color"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(56, 582)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(589, 20)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "--------------------------------------------------------------------------------------------------------------------"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(110, 557)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 19)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "name"
        '
        'shape_name
        '
        Me.shape_name.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_name.Location = New System.Drawing.Point(163, 553)
        Me.shape_name.Name = "shape_name"
        Me.shape_name.Size = New System.Drawing.Size(134, 26)
        Me.shape_name.TabIndex = 76
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(56, 526)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(589, 20)
        Me.Label4.TabIndex = 98
        Me.Label4.Text = "--------------------------------------------------------------------------------------------------------------------"
        '
        'points_table
        '
        Me.points_table.AllowUserToAddRows = False
        Me.points_table.AllowUserToDeleteRows = False
        Me.points_table.AllowUserToResizeColumns = False
        Me.points_table.AllowUserToResizeRows = False
        Me.points_table.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.points_table.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Pt, Me.Column1, Me.Column2})
        Me.points_table.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.points_table.GridColor = System.Drawing.SystemColors.ControlLight
        Me.points_table.Location = New System.Drawing.Point(17, 7)
        Me.points_table.Name = "points_table"
        Me.points_table.RowHeadersVisible = False
        Me.points_table.Size = New System.Drawing.Size(270, 447)
        Me.points_table.TabIndex = 99
        '
        'Pt
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pt.DefaultCellStyle = DataGridViewCellStyle1
        Me.Pt.HeaderText = "Pt#"
        Me.Pt.Name = "Pt"
        Me.Pt.ReadOnly = True
        Me.Pt.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Pt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Pt.Width = 35
        '
        'Column1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column1.HeaderText = "x coordinate"
        Me.Column1.Name = "Column1"
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 107
        '
        'Column2
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column2.HeaderText = "y coordinate"
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 107
        '
        'Import_File_Button
        '
        Me.Import_File_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Import_File_Button.Location = New System.Drawing.Point(34, 497)
        Me.Import_File_Button.Name = "Import_File_Button"
        Me.Import_File_Button.Size = New System.Drawing.Size(237, 26)
        Me.Import_File_Button.TabIndex = 100
        Me.Import_File_Button.Text = "Import Points from CSV Text File"
        Me.Import_File_Button.UseVisualStyleBackColor = True
        '
        'button_pick_polygon_points
        '
        Me.button_pick_polygon_points.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button_pick_polygon_points.Location = New System.Drawing.Point(34, 463)
        Me.button_pick_polygon_points.Name = "button_pick_polygon_points"
        Me.button_pick_polygon_points.Size = New System.Drawing.Size(237, 26)
        Me.button_pick_polygon_points.TabIndex = 101
        Me.button_pick_polygon_points.Text = "Create Polygon Points by Clicking Chart"
        Me.button_pick_polygon_points.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'nu
        '
        Me.nu.DropDownHeight = 100
        Me.nu.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nu.FormattingEnabled = True
        Me.nu.IntegralHeight = False
        Me.nu.Location = New System.Drawing.Point(487, 618)
        Me.nu.Name = "nu"
        Me.nu.Size = New System.Drawing.Size(105, 23)
        Me.nu.TabIndex = 104
        '
        'shear_modulus
        '
        Me.shear_modulus.DropDownHeight = 100
        Me.shear_modulus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shear_modulus.FormattingEnabled = True
        Me.shear_modulus.IntegralHeight = False
        Me.shear_modulus.Location = New System.Drawing.Point(301, 618)
        Me.shear_modulus.Name = "shear_modulus"
        Me.shear_modulus.Size = New System.Drawing.Size(105, 23)
        Me.shear_modulus.TabIndex = 103
        '
        'modulus
        '
        Me.modulus.DropDownHeight = 100
        Me.modulus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.modulus.FormattingEnabled = True
        Me.modulus.IntegralHeight = False
        Me.modulus.Location = New System.Drawing.Point(129, 618)
        Me.modulus.Name = "modulus"
        Me.modulus.Size = New System.Drawing.Size(105, 23)
        Me.modulus.TabIndex = 102
        '
        'Polygon__Shape
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(701, 728)
        Me.Controls.Add(Me.nu)
        Me.Controls.Add(Me.shear_modulus)
        Me.Controls.Add(Me.modulus)
        Me.Controls.Add(Me.button_pick_polygon_points)
        Me.Controls.Add(Me.Import_File_Button)
        Me.Controls.Add(Me.points_table)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.G_label)
        Me.Controls.Add(Me.E_label)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label11)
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
        Me.Name = "Polygon__Shape"
        Me.Text = "Enter Polygon Shape Properties"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.points_table, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents G_label As System.Windows.Forms.Label
    Friend WithEvents E_label As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents clear As System.Windows.Forms.Button
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents color_list As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents shape_name As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents points_table As System.Windows.Forms.DataGridView
    Friend WithEvents Import_File_Button As System.Windows.Forms.Button
    Friend WithEvents Pt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents button_pick_polygon_points As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents nu As System.Windows.Forms.ComboBox
    Friend WithEvents shear_modulus As System.Windows.Forms.ComboBox
    Friend WithEvents modulus As System.Windows.Forms.ComboBox
End Class
