<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Batch__Loads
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Batch__Loads))
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.import = New System.Windows.Forms.Button()
        Me.export_button = New System.Windows.Forms.Button()
        Me.clear = New System.Windows.Forms.Button()
        Me.Loads_DB = New System.Windows.Forms.DataGridView()
        Me.number = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.loadcase_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Myy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigzz_min = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigzz_min_x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigzz_min_y = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigzz_max = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigzz_max_x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigzz_max_y = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.epszz_min = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.epszz_min_x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.epszz_min_y = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.epszz_max = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.epszz_max_x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.epszz_max_y = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigxz_min = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigxz_min_x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigxz_min_y = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigxz_max = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigxz_max_x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigxz_max_y = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigyz_min = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigyz_min_x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigyz_min_y = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigyz_max = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigyz_max_x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sigyz_max_y = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cancel = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.maxmin = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.x = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.y = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lc_num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lc_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.Loads_DB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.maxmin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'import
        '
        Me.import.Location = New System.Drawing.Point(87, 21)
        Me.import.Name = "import"
        Me.import.Size = New System.Drawing.Size(124, 31)
        Me.import.TabIndex = 3
        Me.import.Text = "IMPORT LOADCASES"
        Me.import.UseVisualStyleBackColor = True
        '
        'export_button
        '
        Me.export_button.Location = New System.Drawing.Point(259, 21)
        Me.export_button.Name = "export_button"
        Me.export_button.Size = New System.Drawing.Size(124, 31)
        Me.export_button.TabIndex = 4
        Me.export_button.Text = "EXPORT RESULTS"
        Me.export_button.UseVisualStyleBackColor = True
        '
        'clear
        '
        Me.clear.Location = New System.Drawing.Point(87, 70)
        Me.clear.Name = "clear"
        Me.clear.Size = New System.Drawing.Size(124, 31)
        Me.clear.TabIndex = 7
        Me.clear.Text = "CLEAR LOADCASES"
        Me.clear.UseVisualStyleBackColor = True
        '
        'Loads_DB
        '
        Me.Loads_DB.AllowUserToAddRows = False
        Me.Loads_DB.AllowUserToDeleteRows = False
        Me.Loads_DB.AllowUserToResizeColumns = False
        Me.Loads_DB.AllowUserToResizeRows = False
        Me.Loads_DB.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Loads_DB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Loads_DB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Loads_DB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.number, Me.loadcase_name, Me.Vx, Me.Vy, Me.Pz, Me.Mx, Me.Myy, Me.Mz, Me.Sigzz_min, Me.Sigzz_min_x, Me.Sigzz_min_y, Me.Sigzz_max, Me.Sigzz_max_x, Me.Sigzz_max_y, Me.epszz_min, Me.epszz_min_x, Me.epszz_min_y, Me.epszz_max, Me.epszz_max_x, Me.epszz_max_y, Me.Sigxz_min, Me.Sigxz_min_x, Me.Sigxz_min_y, Me.Sigxz_max, Me.Sigxz_max_x, Me.Sigxz_max_y, Me.Sigyz_min, Me.Sigyz_min_x, Me.Sigyz_min_y, Me.Sigyz_max, Me.Sigyz_max_x, Me.Sigyz_max_y})
        Me.Loads_DB.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.Loads_DB.Location = New System.Drawing.Point(7, 124)
        Me.Loads_DB.Name = "Loads_DB"
        Me.Loads_DB.RowHeadersVisible = False
        Me.Loads_DB.RowHeadersWidth = 35
        Me.Loads_DB.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Loads_DB.Size = New System.Drawing.Size(1066, 390)
        Me.Loads_DB.TabIndex = 25
        '
        'number
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.number.DefaultCellStyle = DataGridViewCellStyle2
        Me.number.DividerWidth = 1
        Me.number.Frozen = True
        Me.number.HeaderText = "#"
        Me.number.Name = "number"
        Me.number.ReadOnly = True
        Me.number.Width = 45
        '
        'loadcase_name
        '
        Me.loadcase_name.DividerWidth = 1
        Me.loadcase_name.Frozen = True
        Me.loadcase_name.HeaderText = "Loadcase Name"
        Me.loadcase_name.Name = "loadcase_name"
        Me.loadcase_name.ReadOnly = True
        Me.loadcase_name.Width = 125
        '
        'Vx
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Vx.DefaultCellStyle = DataGridViewCellStyle3
        Me.Vx.DividerWidth = 1
        Me.Vx.HeaderText = "Vx (N)"
        Me.Vx.Name = "Vx"
        Me.Vx.ReadOnly = True
        Me.Vx.Width = 85
        '
        'Vy
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Vy.DefaultCellStyle = DataGridViewCellStyle4
        Me.Vy.DividerWidth = 1
        Me.Vy.HeaderText = "Vy (N)"
        Me.Vy.Name = "Vy"
        Me.Vy.ReadOnly = True
        Me.Vy.Width = 85
        '
        'Pz
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Pz.DefaultCellStyle = DataGridViewCellStyle5
        Me.Pz.DividerWidth = 1
        Me.Pz.HeaderText = "Pz (N)"
        Me.Pz.Name = "Pz"
        Me.Pz.ReadOnly = True
        Me.Pz.Width = 85
        '
        'Mx
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Mx.DefaultCellStyle = DataGridViewCellStyle6
        Me.Mx.DividerWidth = 1
        Me.Mx.HeaderText = "Mx (N-mm)"
        Me.Mx.Name = "Mx"
        Me.Mx.ReadOnly = True
        Me.Mx.Width = 85
        '
        'Myy
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Myy.DefaultCellStyle = DataGridViewCellStyle7
        Me.Myy.DividerWidth = 1
        Me.Myy.HeaderText = "My (N-mm)"
        Me.Myy.Name = "Myy"
        Me.Myy.ReadOnly = True
        Me.Myy.Width = 85
        '
        'Mz
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Mz.DefaultCellStyle = DataGridViewCellStyle8
        Me.Mz.DividerWidth = 1
        Me.Mz.HeaderText = "Mz (N-mm)"
        Me.Mz.Name = "Mz"
        Me.Mz.ReadOnly = True
        Me.Mz.Width = 85
        '
        'Sigzz_min
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.NavajoWhite
        DataGridViewCellStyle9.NullValue = Nothing
        Me.Sigzz_min.DefaultCellStyle = DataGridViewCellStyle9
        Me.Sigzz_min.DividerWidth = 1
        Me.Sigzz_min.HeaderText = "sigzz min (MPa)"
        Me.Sigzz_min.Name = "Sigzz_min"
        Me.Sigzz_min.ReadOnly = True
        Me.Sigzz_min.Width = 85
        '
        'Sigzz_min_x
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.NavajoWhite
        Me.Sigzz_min_x.DefaultCellStyle = DataGridViewCellStyle10
        Me.Sigzz_min_x.DividerWidth = 1
        Me.Sigzz_min_x.HeaderText = "x (mm)"
        Me.Sigzz_min_x.Name = "Sigzz_min_x"
        Me.Sigzz_min_x.ReadOnly = True
        Me.Sigzz_min_x.Width = 75
        '
        'Sigzz_min_y
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.NavajoWhite
        Me.Sigzz_min_y.DefaultCellStyle = DataGridViewCellStyle11
        Me.Sigzz_min_y.DividerWidth = 1
        Me.Sigzz_min_y.HeaderText = "y (mm)"
        Me.Sigzz_min_y.Name = "Sigzz_min_y"
        Me.Sigzz_min_y.ReadOnly = True
        Me.Sigzz_min_y.Width = 75
        '
        'Sigzz_max
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.PaleGreen
        Me.Sigzz_max.DefaultCellStyle = DataGridViewCellStyle12
        Me.Sigzz_max.DividerWidth = 1
        Me.Sigzz_max.HeaderText = "sigzz max (MPa)"
        Me.Sigzz_max.Name = "Sigzz_max"
        Me.Sigzz_max.ReadOnly = True
        Me.Sigzz_max.Width = 85
        '
        'Sigzz_max_x
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.PaleGreen
        Me.Sigzz_max_x.DefaultCellStyle = DataGridViewCellStyle13
        Me.Sigzz_max_x.DividerWidth = 1
        Me.Sigzz_max_x.HeaderText = "x (mm)"
        Me.Sigzz_max_x.Name = "Sigzz_max_x"
        Me.Sigzz_max_x.ReadOnly = True
        Me.Sigzz_max_x.Width = 75
        '
        'Sigzz_max_y
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.PaleGreen
        Me.Sigzz_max_y.DefaultCellStyle = DataGridViewCellStyle14
        Me.Sigzz_max_y.DividerWidth = 1
        Me.Sigzz_max_y.HeaderText = "y (mm)"
        Me.Sigzz_max_y.Name = "Sigzz_max_y"
        Me.Sigzz_max_y.ReadOnly = True
        Me.Sigzz_max_y.Width = 75
        '
        'epszz_min
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.epszz_min.DefaultCellStyle = DataGridViewCellStyle15
        Me.epszz_min.DividerWidth = 1
        Me.epszz_min.HeaderText = "epszz min (microstrain)"
        Me.epszz_min.Name = "epszz_min"
        Me.epszz_min.ReadOnly = True
        Me.epszz_min.Width = 85
        '
        'epszz_min_x
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.epszz_min_x.DefaultCellStyle = DataGridViewCellStyle16
        Me.epszz_min_x.DividerWidth = 1
        Me.epszz_min_x.HeaderText = "x (mm)"
        Me.epszz_min_x.Name = "epszz_min_x"
        Me.epszz_min_x.ReadOnly = True
        Me.epszz_min_x.Width = 75
        '
        'epszz_min_y
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.epszz_min_y.DefaultCellStyle = DataGridViewCellStyle17
        Me.epszz_min_y.DividerWidth = 1
        Me.epszz_min_y.HeaderText = "y (mm)"
        Me.epszz_min_y.Name = "epszz_min_y"
        Me.epszz_min_y.ReadOnly = True
        Me.epszz_min_y.Width = 75
        '
        'epszz_max
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.Thistle
        Me.epszz_max.DefaultCellStyle = DataGridViewCellStyle18
        Me.epszz_max.DividerWidth = 1
        Me.epszz_max.HeaderText = "epszz max (microstrain)"
        Me.epszz_max.Name = "epszz_max"
        Me.epszz_max.ReadOnly = True
        Me.epszz_max.Width = 85
        '
        'epszz_max_x
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.Thistle
        Me.epszz_max_x.DefaultCellStyle = DataGridViewCellStyle19
        Me.epszz_max_x.DividerWidth = 1
        Me.epszz_max_x.HeaderText = "x (mm)"
        Me.epszz_max_x.Name = "epszz_max_x"
        Me.epszz_max_x.ReadOnly = True
        Me.epszz_max_x.Width = 75
        '
        'epszz_max_y
        '
        Me.epszz_max_y.DataPropertyName = "none"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.Thistle
        Me.epszz_max_y.DefaultCellStyle = DataGridViewCellStyle20
        Me.epszz_max_y.DividerWidth = 1
        Me.epszz_max_y.HeaderText = "y (mm)"
        Me.epszz_max_y.Name = "epszz_max_y"
        Me.epszz_max_y.ReadOnly = True
        Me.epszz_max_y.Width = 75
        '
        'Sigxz_min
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.NavajoWhite
        Me.Sigxz_min.DefaultCellStyle = DataGridViewCellStyle21
        Me.Sigxz_min.DividerWidth = 1
        Me.Sigxz_min.HeaderText = "sigxz min (MPa)"
        Me.Sigxz_min.Name = "Sigxz_min"
        Me.Sigxz_min.ReadOnly = True
        Me.Sigxz_min.Width = 85
        '
        'Sigxz_min_x
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.NavajoWhite
        Me.Sigxz_min_x.DefaultCellStyle = DataGridViewCellStyle22
        Me.Sigxz_min_x.DividerWidth = 1
        Me.Sigxz_min_x.HeaderText = "x (mm)"
        Me.Sigxz_min_x.Name = "Sigxz_min_x"
        Me.Sigxz_min_x.ReadOnly = True
        Me.Sigxz_min_x.Width = 75
        '
        'Sigxz_min_y
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.NavajoWhite
        Me.Sigxz_min_y.DefaultCellStyle = DataGridViewCellStyle23
        Me.Sigxz_min_y.DividerWidth = 1
        Me.Sigxz_min_y.HeaderText = "y (mm)"
        Me.Sigxz_min_y.Name = "Sigxz_min_y"
        Me.Sigxz_min_y.ReadOnly = True
        Me.Sigxz_min_y.Width = 75
        '
        'Sigxz_max
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.PaleGreen
        Me.Sigxz_max.DefaultCellStyle = DataGridViewCellStyle24
        Me.Sigxz_max.DividerWidth = 1
        Me.Sigxz_max.HeaderText = "sigxz max (MPa)"
        Me.Sigxz_max.Name = "Sigxz_max"
        Me.Sigxz_max.ReadOnly = True
        Me.Sigxz_max.Width = 85
        '
        'Sigxz_max_x
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.PaleGreen
        Me.Sigxz_max_x.DefaultCellStyle = DataGridViewCellStyle25
        Me.Sigxz_max_x.DividerWidth = 1
        Me.Sigxz_max_x.HeaderText = "x (mm)"
        Me.Sigxz_max_x.Name = "Sigxz_max_x"
        Me.Sigxz_max_x.ReadOnly = True
        Me.Sigxz_max_x.Width = 75
        '
        'Sigxz_max_y
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.PaleGreen
        Me.Sigxz_max_y.DefaultCellStyle = DataGridViewCellStyle26
        Me.Sigxz_max_y.DividerWidth = 1
        Me.Sigxz_max_y.HeaderText = "y (mm)"
        Me.Sigxz_max_y.Name = "Sigxz_max_y"
        Me.Sigxz_max_y.ReadOnly = True
        Me.Sigxz_max_y.Width = 75
        '
        'Sigyz_min
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Sigyz_min.DefaultCellStyle = DataGridViewCellStyle27
        Me.Sigyz_min.DividerWidth = 1
        Me.Sigyz_min.HeaderText = "sigyz min (MPa)"
        Me.Sigyz_min.Name = "Sigyz_min"
        Me.Sigyz_min.ReadOnly = True
        Me.Sigyz_min.Width = 85
        '
        'Sigyz_min_x
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Sigyz_min_x.DefaultCellStyle = DataGridViewCellStyle28
        Me.Sigyz_min_x.DividerWidth = 1
        Me.Sigyz_min_x.HeaderText = "x (mm)"
        Me.Sigyz_min_x.Name = "Sigyz_min_x"
        Me.Sigyz_min_x.ReadOnly = True
        Me.Sigyz_min_x.Width = 75
        '
        'Sigyz_min_y
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Sigyz_min_y.DefaultCellStyle = DataGridViewCellStyle29
        Me.Sigyz_min_y.DividerWidth = 1
        Me.Sigyz_min_y.HeaderText = "y (mm)"
        Me.Sigyz_min_y.Name = "Sigyz_min_y"
        Me.Sigyz_min_y.ReadOnly = True
        Me.Sigyz_min_y.Width = 75
        '
        'Sigyz_max
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.Thistle
        Me.Sigyz_max.DefaultCellStyle = DataGridViewCellStyle30
        Me.Sigyz_max.DividerWidth = 1
        Me.Sigyz_max.HeaderText = "sigyz max (MPa)"
        Me.Sigyz_max.Name = "Sigyz_max"
        Me.Sigyz_max.ReadOnly = True
        Me.Sigyz_max.Width = 85
        '
        'Sigyz_max_x
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.Thistle
        Me.Sigyz_max_x.DefaultCellStyle = DataGridViewCellStyle31
        Me.Sigyz_max_x.DividerWidth = 1
        Me.Sigyz_max_x.HeaderText = "x (mm)"
        Me.Sigyz_max_x.Name = "Sigyz_max_x"
        Me.Sigyz_max_x.ReadOnly = True
        Me.Sigyz_max_x.Width = 75
        '
        'Sigyz_max_y
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.Thistle
        Me.Sigyz_max_y.DefaultCellStyle = DataGridViewCellStyle32
        Me.Sigyz_max_y.DividerWidth = 1
        Me.Sigyz_max_y.HeaderText = "y (mm)"
        Me.Sigyz_max_y.Name = "Sigyz_max_y"
        Me.Sigyz_max_y.ReadOnly = True
        Me.Sigyz_max_y.Width = 75
        '
        'cancel
        '
        Me.cancel.Location = New System.Drawing.Point(259, 70)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(124, 31)
        Me.cancel.TabIndex = 15
        Me.cancel.Text = "CANCEL"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(495, 21)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(471, 80)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'maxmin
        '
        Me.maxmin.AllowUserToAddRows = False
        Me.maxmin.AllowUserToDeleteRows = False
        Me.maxmin.AllowUserToResizeColumns = False
        Me.maxmin.AllowUserToResizeRows = False
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.maxmin.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.maxmin.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.maxmin.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.value, Me.x, Me.y, Me.lc_num, Me.lc_name})
        Me.maxmin.Location = New System.Drawing.Point(220, 590)
        Me.maxmin.Name = "maxmin"
        Me.maxmin.RowHeadersVisible = False
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.maxmin.RowsDefaultCellStyle = DataGridViewCellStyle34
        Me.maxmin.Size = New System.Drawing.Size(745, 200)
        Me.maxmin.TabIndex = 26
        '
        'Column1
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle35
        Me.Column1.DividerWidth = 1
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'value
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.value.DefaultCellStyle = DataGridViewCellStyle36
        Me.value.DividerWidth = 1
        Me.value.HeaderText = "Value"
        Me.value.Name = "value"
        Me.value.ReadOnly = True
        Me.value.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'x
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.x.DefaultCellStyle = DataGridViewCellStyle37
        Me.x.DividerWidth = 1
        Me.x.HeaderText = "x"
        Me.x.Name = "x"
        Me.x.ReadOnly = True
        Me.x.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'y
        '
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.y.DefaultCellStyle = DataGridViewCellStyle38
        Me.y.DividerWidth = 1
        Me.y.HeaderText = "y"
        Me.y.Name = "y"
        Me.y.ReadOnly = True
        Me.y.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'lc_num
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.lc_num.DefaultCellStyle = DataGridViewCellStyle39
        Me.lc_num.DividerWidth = 1
        Me.lc_num.HeaderText = "LC #"
        Me.lc_num.Name = "lc_num"
        Me.lc_num.ReadOnly = True
        Me.lc_num.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'lc_name
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.lc_name.DefaultCellStyle = DataGridViewCellStyle40
        Me.lc_name.DividerWidth = 1
        Me.lc_name.HeaderText = "Loadcase Name"
        Me.lc_name.Name = "lc_name"
        Me.lc_name.ReadOnly = True
        Me.lc_name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.lc_name.Width = 240
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.NavajoWhite
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(115, 615)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 40)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "sigma zz"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.PaleGreen
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(115, 658)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 40)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "epsilon zz"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(115, 701)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 40)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "sigma xz"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Thistle
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(115, 744)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 40)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "sigma yz"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(116, 531)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(849, 20)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "------------------------------------------------------------------------------------------------------------------------------------------------------------------------"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(445, 556)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(190, 25)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "Max/Min Summary"
        '
        'Batch__Loads
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1080, 801)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.maxmin)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.Loads_DB)
        Me.Controls.Add(Me.clear)
        Me.Controls.Add(Me.export_button)
        Me.Controls.Add(Me.import)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Batch__Loads"
        Me.Text = "Load Application - Batch Mode"
        CType(Me.Loads_DB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.maxmin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents import As System.Windows.Forms.Button
    Friend WithEvents export_button As System.Windows.Forms.Button
    Friend WithEvents clear As System.Windows.Forms.Button
    Friend WithEvents Loads_DB As System.Windows.Forms.DataGridView
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents maxmin As System.Windows.Forms.DataGridView
    Friend WithEvents number As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents loadcase_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Myy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigzz_min As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigzz_min_x As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigzz_min_y As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigzz_max As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigzz_max_x As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigzz_max_y As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents epszz_min As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents epszz_min_x As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents epszz_min_y As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents epszz_max As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents epszz_max_x As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents epszz_max_y As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigxz_min As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigxz_min_x As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigxz_min_y As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigxz_max As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigxz_max_x As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigxz_max_y As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigyz_min As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigyz_min_x As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigyz_min_y As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigyz_max As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigyz_max_x As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigyz_max_y As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents value As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents x As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents y As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lc_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lc_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
