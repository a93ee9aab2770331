Partial Class MAD_Propz
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MAD_Propz))
        Me.Chart = New System.Windows.Forms.DataVisualization.Charting.Chart
        Me.Shape_Box = New System.Windows.Forms.GroupBox
        Me.Tube_Shape = New System.Windows.Forms.Button
        Me.Channel_Shape = New System.Windows.Forms.Button
        Me.Hat_Shape = New System.Windows.Forms.Button
        Me.I_Shape = New System.Windows.Forms.Button
        Me.T_Shape = New System.Windows.Forms.Button
        Me.Z_Shape = New System.Windows.Forms.Button
        Me.C_Shape = New System.Windows.Forms.Button
        Me.Angle_Shape = New System.Windows.Forms.Button
        Me.Radius_Shape = New System.Windows.Forms.Button
        Me.Fillet_Shape = New System.Windows.Forms.Button
        Me.Polygon_Shape = New System.Windows.Forms.Button
        Me.Tri_Shape = New System.Windows.Forms.Button
        Me.Circle_Shape = New System.Windows.Forms.Button
        Me.Rect_Shape = New System.Windows.Forms.Button
        Me.Toggles = New System.Windows.Forms.GroupBox
        Me.Centroid = New System.Windows.Forms.Button
        Me.range_toggle = New System.Windows.Forms.Button
        Me.Max_Min = New System.Windows.Forms.Button
        Me.Shear_center = New System.Windows.Forms.Button
        Me.shape_fill_button = New System.Windows.Forms.Button
        Me.zoom = New System.Windows.Forms.Button
        Me.Units_ = New System.Windows.Forms.Button
        Me.Coord_sys = New System.Windows.Forms.Button
        Me.Shape_Names_Button = New System.Windows.Forms.Button
        Me.Principal_axes = New System.Windows.Forms.Button
        Me.Threshold_Button = New System.Windows.Forms.Button
        Me.Epsilon_zz = New System.Windows.Forms.Button
        Me.Sigma_yz = New System.Windows.Forms.Button
        Me.Sigma_xz = New System.Windows.Forms.Button
        Me.Sigma_zz = New System.Windows.Forms.Button
        Me.Stress_Box = New System.Windows.Forms.GroupBox
        Me.Loads_units = New System.Windows.Forms.TableLayoutPanel
        Me.Loads_row2 = New System.Windows.Forms.TableLayoutPanel
        Me.Loads_row1 = New System.Windows.Forms.TableLayoutPanel
        Me.Properties_Box = New System.Windows.Forms.GroupBox
        Me.Propz_Row_2 = New System.Windows.Forms.TableLayoutPanel
        Me.Propz_units = New System.Windows.Forms.TableLayoutPanel
        Me.Propz_Row_1 = New System.Windows.Forms.TableLayoutPanel
        Me.Area_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.Toolbox = New System.Windows.Forms.GroupBox
        Me.Export = New System.Windows.Forms.Button
        Me.Delete_Shapes_Button = New System.Windows.Forms.Button
        Me.Loads_Toolbox_Launch = New System.Windows.Forms.Button
        Me.Import = New System.Windows.Forms.Button
        Me.Modify_Shapes_Button = New System.Windows.Forms.Button
        Me.Materials = New System.Windows.Forms.Button
        Me.Point_Picking_Cancel = New System.Windows.Forms.Button
        Me.Plot_Label = New System.Windows.Forms.Label
        Me.range_panel_1 = New System.Windows.Forms.Panel
        Me.Range = New System.Windows.Forms.TableLayoutPanel
        Me.range_panel_2 = New System.Windows.Forms.Panel
        Me.range_panel_4 = New System.Windows.Forms.Panel
        Me.range_panel_3 = New System.Windows.Forms.Panel
        Me.range_panel_8 = New System.Windows.Forms.Panel
        Me.range_panel_7 = New System.Windows.Forms.Panel
        Me.range_panel_6 = New System.Windows.Forms.Panel
        Me.range_panel_5 = New System.Windows.Forms.Panel
        Me.range_panel_9 = New System.Windows.Forms.Panel
        Me.Large_Panel = New System.Windows.Forms.Panel
        Me.RightClickMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Load_Shift = New System.Windows.Forms.Button
        Me.Distance_Button = New System.Windows.Forms.Button
        Me.Angle_Button = New System.Windows.Forms.Button
        Me.Shape_Propz_Button = New System.Windows.Forms.Button
        Me.Queries = New System.Windows.Forms.GroupBox
        Me.Stress_Strain_Button = New System.Windows.Forms.Button
        Me.Region_Analysis_Button = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.clear_contours = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.stress_units = New System.Windows.Forms.TableLayoutPanel
        Me.stress_row3 = New System.Windows.Forms.TableLayoutPanel
        Me.stress_row2 = New System.Windows.Forms.TableLayoutPanel
        Me.stress_row1 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.twist_units = New System.Windows.Forms.TableLayoutPanel
        Me.twist_row2 = New System.Windows.Forms.TableLayoutPanel
        Me.twist_row1 = New System.Windows.Forms.TableLayoutPanel
        Me.cover_panel = New System.Windows.Forms.Panel
        Me.Chart_Control_Group = New System.Windows.Forms.GroupBox
        Me.chart_reset = New System.Windows.Forms.Button
        Me.chart_center = New System.Windows.Forms.Button
        Me.chart_zoom_out = New System.Windows.Forms.Button
        Me.chart_zoom_in = New System.Windows.Forms.Button
        Me.chart_pan_right = New System.Windows.Forms.Button
        Me.chart_pan_left = New System.Windows.Forms.Button
        Me.chart_pan_down = New System.Windows.Forms.Button
        Me.chart_pan_up = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Shape_Box.SuspendLayout()
        Me.Toggles.SuspendLayout()
        Me.Stress_Box.SuspendLayout()
        Me.Properties_Box.SuspendLayout()
        Me.Toolbox.SuspendLayout()
        Me.Queries.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Chart_Control_Group.SuspendLayout()
        Me.SuspendLayout()
        '
        'Chart
        '
        Me.Chart.BackColor = System.Drawing.SystemColors.Window
        ChartArea1.AxisX.Interval = 20
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LabelStyle.Format = "0.00E+00"
        ChartArea1.AxisX.Maximum = 100
        ChartArea1.AxisX.Minimum = -100
        ChartArea1.AxisY.Interval = 20
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.LabelStyle.Format = "0.00E+00"
        ChartArea1.AxisY.Maximum = 100
        ChartArea1.AxisY.Minimum = -100
        ChartArea1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.InnerPlotPosition.Auto = False
        ChartArea1.InnerPlotPosition.Height = 96.5!
        ChartArea1.InnerPlotPosition.Width = 90.0!
        ChartArea1.InnerPlotPosition.X = 7.5!
        ChartArea1.Name = "ChartArea1"
        Me.Chart.ChartAreas.Add(ChartArea1)
        Me.Chart.Location = New System.Drawing.Point(205, 109)
        Me.Chart.Name = "Chart"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series1.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series1.LabelBackColor = System.Drawing.Color.Transparent
        Series1.MarkerBorderColor = System.Drawing.Color.Black
        Series1.MarkerBorderWidth = 5
        Series1.MarkerColor = System.Drawing.Color.Black
        Series1.MarkerSize = 15
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Cross
        Series1.Name = "Series1"
        DataPoint1.LabelBorderColor = System.Drawing.Color.Black
        DataPoint1.MarkerSize = 0
        Series1.Points.Add(DataPoint1)
        Series1.SmartLabelStyle.CalloutBackColor = System.Drawing.Color.Black
        Series1.SmartLabelStyle.CalloutLineAnchorCapStyle = System.Windows.Forms.DataVisualization.Charting.LineAnchorCapStyle.Diamond
        Series1.SmartLabelStyle.CalloutLineWidth = 15
        Series1.SmartLabelStyle.IsMarkerOverlappingAllowed = True
        Me.Chart.Series.Add(Series1)
        Me.Chart.Size = New System.Drawing.Size(706, 592)
        Me.Chart.TabIndex = 5
        '
        'Shape_Box
        '
        Me.Shape_Box.BackColor = System.Drawing.Color.Gainsboro
        Me.Shape_Box.Controls.Add(Me.Tube_Shape)
        Me.Shape_Box.Controls.Add(Me.Channel_Shape)
        Me.Shape_Box.Controls.Add(Me.Hat_Shape)
        Me.Shape_Box.Controls.Add(Me.I_Shape)
        Me.Shape_Box.Controls.Add(Me.T_Shape)
        Me.Shape_Box.Controls.Add(Me.Z_Shape)
        Me.Shape_Box.Controls.Add(Me.C_Shape)
        Me.Shape_Box.Controls.Add(Me.Angle_Shape)
        Me.Shape_Box.Controls.Add(Me.Radius_Shape)
        Me.Shape_Box.Controls.Add(Me.Fillet_Shape)
        Me.Shape_Box.Controls.Add(Me.Polygon_Shape)
        Me.Shape_Box.Controls.Add(Me.Tri_Shape)
        Me.Shape_Box.Controls.Add(Me.Circle_Shape)
        Me.Shape_Box.Controls.Add(Me.Rect_Shape)
        Me.Shape_Box.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Shape_Box.Location = New System.Drawing.Point(5, 30)
        Me.Shape_Box.Name = "Shape_Box"
        Me.Shape_Box.Padding = New System.Windows.Forms.Padding(0)
        Me.Shape_Box.Size = New System.Drawing.Size(906, 74)
        Me.Shape_Box.TabIndex = 2
        Me.Shape_Box.TabStop = False
        Me.Shape_Box.Text = "Shapes"
        '
        'Tube_Shape
        '
        Me.Tube_Shape.AutoSize = True
        Me.Tube_Shape.BackgroundImage = CType(resources.GetObject("Tube_Shape.BackgroundImage"), System.Drawing.Image)
        Me.Tube_Shape.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Tube_Shape.Location = New System.Drawing.Point(133, 16)
        Me.Tube_Shape.Name = "Tube_Shape"
        Me.Tube_Shape.Size = New System.Drawing.Size(65, 52)
        Me.Tube_Shape.TabIndex = 28
        Me.Tube_Shape.UseVisualStyleBackColor = True
        '
        'Channel_Shape
        '
        Me.Channel_Shape.AutoSize = True
        Me.Channel_Shape.BackgroundImage = CType(resources.GetObject("Channel_Shape.BackgroundImage"), System.Drawing.Image)
        Me.Channel_Shape.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Channel_Shape.Location = New System.Drawing.Point(580, 16)
        Me.Channel_Shape.Name = "Channel_Shape"
        Me.Channel_Shape.Size = New System.Drawing.Size(65, 52)
        Me.Channel_Shape.TabIndex = 27
        Me.Channel_Shape.UseVisualStyleBackColor = True
        '
        'Hat_Shape
        '
        Me.Hat_Shape.AutoSize = True
        Me.Hat_Shape.BackgroundImage = CType(resources.GetObject("Hat_Shape.BackgroundImage"), System.Drawing.Image)
        Me.Hat_Shape.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Hat_Shape.Location = New System.Drawing.Point(836, 16)
        Me.Hat_Shape.Name = "Hat_Shape"
        Me.Hat_Shape.Size = New System.Drawing.Size(65, 52)
        Me.Hat_Shape.TabIndex = 26
        Me.Hat_Shape.UseVisualStyleBackColor = True
        '
        'I_Shape
        '
        Me.I_Shape.AutoSize = True
        Me.I_Shape.BackgroundImage = CType(resources.GetObject("I_Shape.BackgroundImage"), System.Drawing.Image)
        Me.I_Shape.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.I_Shape.Location = New System.Drawing.Point(773, 16)
        Me.I_Shape.Name = "I_Shape"
        Me.I_Shape.Size = New System.Drawing.Size(65, 52)
        Me.I_Shape.TabIndex = 25
        Me.I_Shape.UseVisualStyleBackColor = True
        '
        'T_Shape
        '
        Me.T_Shape.AutoSize = True
        Me.T_Shape.BackgroundImage = CType(resources.GetObject("T_Shape.BackgroundImage"), System.Drawing.Image)
        Me.T_Shape.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.T_Shape.Location = New System.Drawing.Point(710, 16)
        Me.T_Shape.Name = "T_Shape"
        Me.T_Shape.Size = New System.Drawing.Size(65, 52)
        Me.T_Shape.TabIndex = 24
        Me.T_Shape.UseVisualStyleBackColor = True
        '
        'Z_Shape
        '
        Me.Z_Shape.AutoSize = True
        Me.Z_Shape.BackgroundImage = CType(resources.GetObject("Z_Shape.BackgroundImage"), System.Drawing.Image)
        Me.Z_Shape.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Z_Shape.Location = New System.Drawing.Point(645, 16)
        Me.Z_Shape.Name = "Z_Shape"
        Me.Z_Shape.Size = New System.Drawing.Size(65, 52)
        Me.Z_Shape.TabIndex = 23
        Me.Z_Shape.UseVisualStyleBackColor = True
        '
        'C_Shape
        '
        Me.C_Shape.AutoSize = True
        Me.C_Shape.BackgroundImage = CType(resources.GetObject("C_Shape.BackgroundImage"), System.Drawing.Image)
        Me.C_Shape.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.C_Shape.Location = New System.Drawing.Point(515, 16)
        Me.C_Shape.Name = "C_Shape"
        Me.C_Shape.Size = New System.Drawing.Size(65, 52)
        Me.C_Shape.TabIndex = 22
        Me.C_Shape.UseVisualStyleBackColor = True
        '
        'Angle_Shape
        '
        Me.Angle_Shape.AutoSize = True
        Me.Angle_Shape.BackgroundImage = CType(resources.GetObject("Angle_Shape.BackgroundImage"), System.Drawing.Image)
        Me.Angle_Shape.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Angle_Shape.Location = New System.Drawing.Point(451, 16)
        Me.Angle_Shape.Name = "Angle_Shape"
        Me.Angle_Shape.Size = New System.Drawing.Size(65, 52)
        Me.Angle_Shape.TabIndex = 21
        Me.Angle_Shape.UseVisualStyleBackColor = True
        '
        'Radius_Shape
        '
        Me.Radius_Shape.AutoSize = True
        Me.Radius_Shape.BackgroundImage = CType(resources.GetObject("Radius_Shape.BackgroundImage"), System.Drawing.Image)
        Me.Radius_Shape.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Radius_Shape.Location = New System.Drawing.Point(387, 16)
        Me.Radius_Shape.Name = "Radius_Shape"
        Me.Radius_Shape.Size = New System.Drawing.Size(65, 52)
        Me.Radius_Shape.TabIndex = 20
        Me.Radius_Shape.UseVisualStyleBackColor = True
        '
        'Fillet_Shape
        '
        Me.Fillet_Shape.AutoSize = True
        Me.Fillet_Shape.BackgroundImage = CType(resources.GetObject("Fillet_Shape.BackgroundImage"), System.Drawing.Image)
        Me.Fillet_Shape.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Fillet_Shape.Location = New System.Drawing.Point(323, 16)
        Me.Fillet_Shape.Name = "Fillet_Shape"
        Me.Fillet_Shape.Size = New System.Drawing.Size(65, 52)
        Me.Fillet_Shape.TabIndex = 19
        Me.Fillet_Shape.UseVisualStyleBackColor = True
        '
        'Polygon_Shape
        '
        Me.Polygon_Shape.AutoSize = True
        Me.Polygon_Shape.BackgroundImage = CType(resources.GetObject("Polygon_Shape.BackgroundImage"), System.Drawing.Image)
        Me.Polygon_Shape.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Polygon_Shape.Location = New System.Drawing.Point(258, 16)
        Me.Polygon_Shape.Name = "Polygon_Shape"
        Me.Polygon_Shape.Size = New System.Drawing.Size(65, 52)
        Me.Polygon_Shape.TabIndex = 18
        Me.Polygon_Shape.UseVisualStyleBackColor = True
        '
        'Tri_Shape
        '
        Me.Tri_Shape.AutoSize = True
        Me.Tri_Shape.BackgroundImage = CType(resources.GetObject("Tri_Shape.BackgroundImage"), System.Drawing.Image)
        Me.Tri_Shape.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Tri_Shape.Location = New System.Drawing.Point(196, 16)
        Me.Tri_Shape.Name = "Tri_Shape"
        Me.Tri_Shape.Size = New System.Drawing.Size(65, 52)
        Me.Tri_Shape.TabIndex = 17
        Me.Tri_Shape.UseVisualStyleBackColor = True
        '
        'Circle_Shape
        '
        Me.Circle_Shape.AutoSize = True
        Me.Circle_Shape.BackgroundImage = CType(resources.GetObject("Circle_Shape.BackgroundImage"), System.Drawing.Image)
        Me.Circle_Shape.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Circle_Shape.Location = New System.Drawing.Point(70, 16)
        Me.Circle_Shape.Name = "Circle_Shape"
        Me.Circle_Shape.Size = New System.Drawing.Size(65, 52)
        Me.Circle_Shape.TabIndex = 16
        Me.Circle_Shape.UseVisualStyleBackColor = True
        '
        'Rect_Shape
        '
        Me.Rect_Shape.AutoSize = True
        Me.Rect_Shape.BackgroundImage = My.Resources.Resources.Rect_Section_Icon
        Me.Rect_Shape.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Rect_Shape.Location = New System.Drawing.Point(7, 16)
        Me.Rect_Shape.Name = "Rect_Shape"
        Me.Rect_Shape.Size = New System.Drawing.Size(65, 52)
        Me.Rect_Shape.TabIndex = 15
        Me.Rect_Shape.UseVisualStyleBackColor = True
        '
        'Toggles
        '
        Me.Toggles.BackColor = System.Drawing.Color.Gainsboro
        Me.Toggles.Controls.Add(Me.Centroid)
        Me.Toggles.Controls.Add(Me.range_toggle)
        Me.Toggles.Controls.Add(Me.Max_Min)
        Me.Toggles.Controls.Add(Me.Shear_center)
        Me.Toggles.Controls.Add(Me.shape_fill_button)
        Me.Toggles.Controls.Add(Me.zoom)
        Me.Toggles.Controls.Add(Me.Units_)
        Me.Toggles.Controls.Add(Me.Coord_sys)
        Me.Toggles.Controls.Add(Me.Shape_Names_Button)
        Me.Toggles.Controls.Add(Me.Principal_axes)
        Me.Toggles.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toggles.Location = New System.Drawing.Point(5, 503)
        Me.Toggles.Name = "Toggles"
        Me.Toggles.Size = New System.Drawing.Size(194, 197)
        Me.Toggles.TabIndex = 3
        Me.Toggles.TabStop = False
        Me.Toggles.Text = "Chart Toggles"
        '
        'Centroid
        '
        Me.Centroid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Centroid.Location = New System.Drawing.Point(4, 21)
        Me.Centroid.Name = "Centroid"
        Me.Centroid.Size = New System.Drawing.Size(90, 28)
        Me.Centroid.TabIndex = 1
        Me.Centroid.Text = "Centroids"
        Me.Centroid.UseVisualStyleBackColor = True
        '
        'range_toggle
        '
        Me.range_toggle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.range_toggle.Location = New System.Drawing.Point(97, 161)
        Me.range_toggle.Name = "range_toggle"
        Me.range_toggle.Size = New System.Drawing.Size(90, 28)
        Me.range_toggle.TabIndex = 14
        Me.range_toggle.Text = "Range"
        Me.range_toggle.UseVisualStyleBackColor = True
        '
        'Max_Min
        '
        Me.Max_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Max_Min.Location = New System.Drawing.Point(97, 126)
        Me.Max_Min.Name = "Max_Min"
        Me.Max_Min.Size = New System.Drawing.Size(90, 28)
        Me.Max_Min.TabIndex = 13
        Me.Max_Min.Text = "Max / Min"
        Me.Max_Min.UseVisualStyleBackColor = True
        '
        'Shear_center
        '
        Me.Shear_center.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Shear_center.Location = New System.Drawing.Point(97, 21)
        Me.Shear_center.Name = "Shear_center"
        Me.Shear_center.Size = New System.Drawing.Size(90, 28)
        Me.Shear_center.TabIndex = 8
        Me.Shear_center.Text = "Shear Center"
        Me.Shear_center.UseVisualStyleBackColor = True
        '
        'shape_fill_button
        '
        Me.shape_fill_button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shape_fill_button.Location = New System.Drawing.Point(97, 56)
        Me.shape_fill_button.Name = "shape_fill_button"
        Me.shape_fill_button.Size = New System.Drawing.Size(90, 28)
        Me.shape_fill_button.TabIndex = 7
        Me.shape_fill_button.Text = "Shape Fill"
        Me.shape_fill_button.UseVisualStyleBackColor = True
        '
        'zoom
        '
        Me.zoom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zoom.Location = New System.Drawing.Point(4, 161)
        Me.zoom.Name = "zoom"
        Me.zoom.Size = New System.Drawing.Size(90, 28)
        Me.zoom.TabIndex = 6
        Me.zoom.Text = "Pan/Zoom"
        Me.zoom.UseVisualStyleBackColor = True
        '
        'Units_
        '
        Me.Units_.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Units_.Location = New System.Drawing.Point(4, 126)
        Me.Units_.Name = "Units_"
        Me.Units_.Size = New System.Drawing.Size(90, 28)
        Me.Units_.TabIndex = 5
        Me.Units_.Text = "Units"
        Me.Units_.UseVisualStyleBackColor = True
        '
        'Coord_sys
        '
        Me.Coord_sys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Coord_sys.Location = New System.Drawing.Point(4, 91)
        Me.Coord_sys.Name = "Coord_sys"
        Me.Coord_sys.Size = New System.Drawing.Size(90, 28)
        Me.Coord_sys.TabIndex = 4
        Me.Coord_sys.Text = "Coord System"
        Me.Coord_sys.UseVisualStyleBackColor = True
        '
        'Shape_Names_Button
        '
        Me.Shape_Names_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Shape_Names_Button.Location = New System.Drawing.Point(97, 91)
        Me.Shape_Names_Button.Name = "Shape_Names_Button"
        Me.Shape_Names_Button.Size = New System.Drawing.Size(90, 28)
        Me.Shape_Names_Button.TabIndex = 3
        Me.Shape_Names_Button.Text = "Shape Names"
        Me.Shape_Names_Button.UseVisualStyleBackColor = True
        '
        'Principal_axes
        '
        Me.Principal_axes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Principal_axes.Location = New System.Drawing.Point(4, 56)
        Me.Principal_axes.Name = "Principal_axes"
        Me.Principal_axes.Size = New System.Drawing.Size(90, 28)
        Me.Principal_axes.TabIndex = 2
        Me.Principal_axes.Text = "Principal Axes"
        Me.Principal_axes.UseVisualStyleBackColor = True
        '
        'Threshold_Button
        '
        Me.Threshold_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Threshold_Button.Location = New System.Drawing.Point(97, 93)
        Me.Threshold_Button.Name = "Threshold_Button"
        Me.Threshold_Button.Size = New System.Drawing.Size(90, 28)
        Me.Threshold_Button.TabIndex = 15
        Me.Threshold_Button.Text = "Threshold"
        Me.Threshold_Button.UseVisualStyleBackColor = True
        '
        'Epsilon_zz
        '
        Me.Epsilon_zz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Epsilon_zz.Location = New System.Drawing.Point(97, 21)
        Me.Epsilon_zz.Name = "Epsilon_zz"
        Me.Epsilon_zz.Size = New System.Drawing.Size(90, 28)
        Me.Epsilon_zz.TabIndex = 12
        Me.Epsilon_zz.Text = "Epsilon zz"
        Me.Epsilon_zz.UseVisualStyleBackColor = True
        '
        'Sigma_yz
        '
        Me.Sigma_yz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sigma_yz.Location = New System.Drawing.Point(97, 57)
        Me.Sigma_yz.Name = "Sigma_yz"
        Me.Sigma_yz.Size = New System.Drawing.Size(90, 28)
        Me.Sigma_yz.TabIndex = 10
        Me.Sigma_yz.Text = "Sigma yz"
        Me.Sigma_yz.UseVisualStyleBackColor = True
        '
        'Sigma_xz
        '
        Me.Sigma_xz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sigma_xz.Location = New System.Drawing.Point(6, 57)
        Me.Sigma_xz.Name = "Sigma_xz"
        Me.Sigma_xz.Size = New System.Drawing.Size(90, 28)
        Me.Sigma_xz.TabIndex = 9
        Me.Sigma_xz.Text = "Sigma xz"
        Me.Sigma_xz.UseVisualStyleBackColor = True
        '
        'Sigma_zz
        '
        Me.Sigma_zz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sigma_zz.Location = New System.Drawing.Point(6, 21)
        Me.Sigma_zz.Name = "Sigma_zz"
        Me.Sigma_zz.Size = New System.Drawing.Size(90, 28)
        Me.Sigma_zz.TabIndex = 0
        Me.Sigma_zz.Text = "Sigma zz"
        Me.Sigma_zz.UseVisualStyleBackColor = True
        '
        'Stress_Box
        '
        Me.Stress_Box.BackColor = System.Drawing.Color.Gainsboro
        Me.Stress_Box.Controls.Add(Me.Loads_units)
        Me.Stress_Box.Controls.Add(Me.Loads_row2)
        Me.Stress_Box.Controls.Add(Me.Loads_row1)
        Me.Stress_Box.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stress_Box.Location = New System.Drawing.Point(5, 707)
        Me.Stress_Box.Name = "Stress_Box"
        Me.Stress_Box.Size = New System.Drawing.Size(488, 112)
        Me.Stress_Box.TabIndex = 3
        Me.Stress_Box.TabStop = False
        Me.Stress_Box.Text = "Section Loads Applied to Centroid"
        '
        'Loads_units
        '
        Me.Loads_units.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Loads_units.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.Loads_units.ColumnCount = 6
        Me.Loads_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_units.Location = New System.Drawing.Point(8, 70)
        Me.Loads_units.Name = "Loads_units"
        Me.Loads_units.RowCount = 1
        Me.Loads_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 128.0!))
        Me.Loads_units.Size = New System.Drawing.Size(469, 25)
        Me.Loads_units.TabIndex = 10
        '
        'Loads_row2
        '
        Me.Loads_row2.BackColor = System.Drawing.Color.White
        Me.Loads_row2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.Loads_row2.ColumnCount = 6
        Me.Loads_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_row2.Location = New System.Drawing.Point(8, 49)
        Me.Loads_row2.Name = "Loads_row2"
        Me.Loads_row2.RowCount = 1
        Me.Loads_row2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 127.0!))
        Me.Loads_row2.Size = New System.Drawing.Size(469, 24)
        Me.Loads_row2.TabIndex = 9
        '
        'Loads_row1
        '
        Me.Loads_row1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Loads_row1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.Loads_row1.ColumnCount = 6
        Me.Loads_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.Loads_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Loads_row1.Location = New System.Drawing.Point(8, 28)
        Me.Loads_row1.Name = "Loads_row1"
        Me.Loads_row1.RowCount = 1
        Me.Loads_row1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 126.0!))
        Me.Loads_row1.Size = New System.Drawing.Size(469, 22)
        Me.Loads_row1.TabIndex = 8
        '
        'Properties_Box
        '
        Me.Properties_Box.BackColor = System.Drawing.Color.Gainsboro
        Me.Properties_Box.Controls.Add(Me.Propz_Row_2)
        Me.Properties_Box.Controls.Add(Me.Propz_units)
        Me.Properties_Box.Controls.Add(Me.Propz_Row_1)
        Me.Properties_Box.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Properties_Box.Location = New System.Drawing.Point(917, 29)
        Me.Properties_Box.Name = "Properties_Box"
        Me.Properties_Box.Size = New System.Drawing.Size(198, 672)
        Me.Properties_Box.TabIndex = 4
        Me.Properties_Box.TabStop = False
        Me.Properties_Box.Text = "Section Propz"
        '
        'Propz_Row_2
        '
        Me.Propz_Row_2.BackColor = System.Drawing.Color.White
        Me.Propz_Row_2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.Propz_Row_2.ColumnCount = 1
        Me.Propz_Row_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Propz_Row_2.Location = New System.Drawing.Point(62, 21)
        Me.Propz_Row_2.Name = "Propz_Row_2"
        Me.Propz_Row_2.RowCount = 28
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Propz_Row_2.Size = New System.Drawing.Size(74, 645)
        Me.Propz_Row_2.TabIndex = 8
        '
        'Propz_units
        '
        Me.Propz_units.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Propz_units.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.Propz_units.ColumnCount = 1
        Me.Propz_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Propz_units.Location = New System.Drawing.Point(132, 21)
        Me.Propz_units.Name = "Propz_units"
        Me.Propz_units.RowCount = 28
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Propz_units.Size = New System.Drawing.Size(59, 645)
        Me.Propz_units.TabIndex = 9
        '
        'Propz_Row_1
        '
        Me.Propz_Row_1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Propz_Row_1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.Propz_Row_1.ColumnCount = 1
        Me.Propz_Row_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Propz_Row_1.Location = New System.Drawing.Point(6, 21)
        Me.Propz_Row_1.Name = "Propz_Row_1"
        Me.Propz_Row_1.RowCount = 28
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Propz_Row_1.Size = New System.Drawing.Size(62, 645)
        Me.Propz_Row_1.TabIndex = 7
        '
        'Area_Tip
        '
        Me.Area_Tip.Tag = ""
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Location = New System.Drawing.Point(1, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1119, 24)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Toolbox
        '
        Me.Toolbox.BackColor = System.Drawing.Color.Gainsboro
        Me.Toolbox.Controls.Add(Me.Export)
        Me.Toolbox.Controls.Add(Me.Delete_Shapes_Button)
        Me.Toolbox.Controls.Add(Me.Loads_Toolbox_Launch)
        Me.Toolbox.Controls.Add(Me.Import)
        Me.Toolbox.Controls.Add(Me.Modify_Shapes_Button)
        Me.Toolbox.Controls.Add(Me.Materials)
        Me.Toolbox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbox.Location = New System.Drawing.Point(5, 110)
        Me.Toolbox.Name = "Toolbox"
        Me.Toolbox.Size = New System.Drawing.Size(194, 120)
        Me.Toolbox.TabIndex = 4
        Me.Toolbox.TabStop = False
        Me.Toolbox.Text = "Section Management"
        '
        'Export
        '
        Me.Export.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Export.Location = New System.Drawing.Point(97, 21)
        Me.Export.Name = "Export"
        Me.Export.Size = New System.Drawing.Size(90, 28)
        Me.Export.TabIndex = 35
        Me.Export.Text = "Export "
        Me.Export.UseVisualStyleBackColor = True
        '
        'Delete_Shapes_Button
        '
        Me.Delete_Shapes_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delete_Shapes_Button.Location = New System.Drawing.Point(97, 53)
        Me.Delete_Shapes_Button.Name = "Delete_Shapes_Button"
        Me.Delete_Shapes_Button.Size = New System.Drawing.Size(90, 28)
        Me.Delete_Shapes_Button.TabIndex = 34
        Me.Delete_Shapes_Button.Text = "Delete"
        Me.Delete_Shapes_Button.UseVisualStyleBackColor = True
        '
        'Loads_Toolbox_Launch
        '
        Me.Loads_Toolbox_Launch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Loads_Toolbox_Launch.Location = New System.Drawing.Point(6, 85)
        Me.Loads_Toolbox_Launch.Name = "Loads_Toolbox_Launch"
        Me.Loads_Toolbox_Launch.Size = New System.Drawing.Size(90, 28)
        Me.Loads_Toolbox_Launch.TabIndex = 31
        Me.Loads_Toolbox_Launch.Text = "Loading"
        Me.Loads_Toolbox_Launch.UseVisualStyleBackColor = True
        '
        'Import
        '
        Me.Import.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Import.Location = New System.Drawing.Point(6, 21)
        Me.Import.Name = "Import"
        Me.Import.Size = New System.Drawing.Size(90, 28)
        Me.Import.TabIndex = 20
        Me.Import.Text = "Import"
        Me.Import.UseVisualStyleBackColor = True
        '
        'Modify_Shapes_Button
        '
        Me.Modify_Shapes_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Modify_Shapes_Button.Location = New System.Drawing.Point(6, 53)
        Me.Modify_Shapes_Button.Name = "Modify_Shapes_Button"
        Me.Modify_Shapes_Button.Size = New System.Drawing.Size(90, 28)
        Me.Modify_Shapes_Button.TabIndex = 33
        Me.Modify_Shapes_Button.Text = "Modify"
        Me.Modify_Shapes_Button.UseVisualStyleBackColor = True
        '
        'Materials
        '
        Me.Materials.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Materials.Location = New System.Drawing.Point(97, 85)
        Me.Materials.Name = "Materials"
        Me.Materials.Size = New System.Drawing.Size(90, 28)
        Me.Materials.TabIndex = 22
        Me.Materials.Text = "Materials"
        Me.Materials.UseVisualStyleBackColor = True
        '
        'Point_Picking_Cancel
        '
        Me.Point_Picking_Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Point_Picking_Cancel.Location = New System.Drawing.Point(1039, 1)
        Me.Point_Picking_Cancel.Name = "Point_Picking_Cancel"
        Me.Point_Picking_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Point_Picking_Cancel.TabIndex = 6
        Me.Point_Picking_Cancel.Text = "Cancel"
        Me.Point_Picking_Cancel.UseVisualStyleBackColor = True
        '
        'Plot_Label
        '
        Me.Plot_Label.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Plot_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plot_Label.Location = New System.Drawing.Point(377, 100)
        Me.Plot_Label.Name = "Plot_Label"
        Me.Plot_Label.Size = New System.Drawing.Size(391, 21)
        Me.Plot_Label.TabIndex = 9
        Me.Plot_Label.Text = "Sigma zz Stresses (MPa)"
        Me.Plot_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'range_panel_1
        '
        Me.range_panel_1.BackColor = System.Drawing.Color.Black
        Me.range_panel_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.range_panel_1.Location = New System.Drawing.Point(806, 470)
        Me.range_panel_1.Name = "range_panel_1"
        Me.range_panel_1.Size = New System.Drawing.Size(43, 21)
        Me.range_panel_1.TabIndex = 10
        '
        'Range
        '
        Me.Range.BackColor = System.Drawing.Color.White
        Me.Range.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.Range.ColumnCount = 1
        Me.Range.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Range.Location = New System.Drawing.Point(842, 460)
        Me.Range.Margin = New System.Windows.Forms.Padding(0)
        Me.Range.Name = "Range"
        Me.Range.RowCount = 10
        Me.Range.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.Range.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.Range.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.Range.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.Range.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.Range.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.Range.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.Range.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.Range.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.Range.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.Range.Size = New System.Drawing.Size(69, 203)
        Me.Range.TabIndex = 11
        '
        'range_panel_2
        '
        Me.range_panel_2.BackColor = System.Drawing.Color.Maroon
        Me.range_panel_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.range_panel_2.Location = New System.Drawing.Point(806, 489)
        Me.range_panel_2.Name = "range_panel_2"
        Me.range_panel_2.Size = New System.Drawing.Size(43, 22)
        Me.range_panel_2.TabIndex = 11
        '
        'range_panel_4
        '
        Me.range_panel_4.BackColor = System.Drawing.Color.Maroon
        Me.range_panel_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.range_panel_4.Location = New System.Drawing.Point(806, 530)
        Me.range_panel_4.Name = "range_panel_4"
        Me.range_panel_4.Size = New System.Drawing.Size(43, 21)
        Me.range_panel_4.TabIndex = 13
        '
        'range_panel_3
        '
        Me.range_panel_3.BackColor = System.Drawing.Color.Black
        Me.range_panel_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.range_panel_3.Location = New System.Drawing.Point(806, 510)
        Me.range_panel_3.Name = "range_panel_3"
        Me.range_panel_3.Size = New System.Drawing.Size(43, 21)
        Me.range_panel_3.TabIndex = 12
        '
        'range_panel_8
        '
        Me.range_panel_8.BackColor = System.Drawing.Color.Maroon
        Me.range_panel_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.range_panel_8.Location = New System.Drawing.Point(806, 610)
        Me.range_panel_8.Name = "range_panel_8"
        Me.range_panel_8.Size = New System.Drawing.Size(43, 21)
        Me.range_panel_8.TabIndex = 17
        '
        'range_panel_7
        '
        Me.range_panel_7.BackColor = System.Drawing.Color.Black
        Me.range_panel_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.range_panel_7.Location = New System.Drawing.Point(806, 590)
        Me.range_panel_7.Name = "range_panel_7"
        Me.range_panel_7.Size = New System.Drawing.Size(43, 21)
        Me.range_panel_7.TabIndex = 16
        '
        'range_panel_6
        '
        Me.range_panel_6.BackColor = System.Drawing.Color.Maroon
        Me.range_panel_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.range_panel_6.Location = New System.Drawing.Point(806, 569)
        Me.range_panel_6.Name = "range_panel_6"
        Me.range_panel_6.Size = New System.Drawing.Size(43, 22)
        Me.range_panel_6.TabIndex = 15
        '
        'range_panel_5
        '
        Me.range_panel_5.BackColor = System.Drawing.Color.Black
        Me.range_panel_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.range_panel_5.Location = New System.Drawing.Point(806, 550)
        Me.range_panel_5.Name = "range_panel_5"
        Me.range_panel_5.Size = New System.Drawing.Size(43, 21)
        Me.range_panel_5.TabIndex = 14
        '
        'range_panel_9
        '
        Me.range_panel_9.BackColor = System.Drawing.Color.Black
        Me.range_panel_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.range_panel_9.Location = New System.Drawing.Point(806, 630)
        Me.range_panel_9.Name = "range_panel_9"
        Me.range_panel_9.Size = New System.Drawing.Size(43, 21)
        Me.range_panel_9.TabIndex = 16
        '
        'Large_Panel
        '
        Me.Large_Panel.BackColor = System.Drawing.Color.White
        Me.Large_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Large_Panel.Name = "Large_Panel"
        Me.Large_Panel.Size = New System.Drawing.Size(1, 1)
        Me.Large_Panel.TabIndex = 18
        '
        'RightClickMenu
        '
        Me.RightClickMenu.Name = "RightClickMenu"
        Me.RightClickMenu.Size = New System.Drawing.Size(61, 4)
        '
        'Load_Shift
        '
        Me.Load_Shift.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Load_Shift.Location = New System.Drawing.Point(97, 87)
        Me.Load_Shift.Name = "Load_Shift"
        Me.Load_Shift.Size = New System.Drawing.Size(90, 28)
        Me.Load_Shift.TabIndex = 35
        Me.Load_Shift.Text = "Load Shift"
        Me.Load_Shift.UseVisualStyleBackColor = True
        '
        'Distance_Button
        '
        Me.Distance_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Distance_Button.Location = New System.Drawing.Point(6, 19)
        Me.Distance_Button.Name = "Distance_Button"
        Me.Distance_Button.Size = New System.Drawing.Size(90, 28)
        Me.Distance_Button.TabIndex = 31
        Me.Distance_Button.Text = "Distance"
        Me.Distance_Button.UseVisualStyleBackColor = True
        '
        'Angle_Button
        '
        Me.Angle_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Angle_Button.Location = New System.Drawing.Point(97, 19)
        Me.Angle_Button.Name = "Angle_Button"
        Me.Angle_Button.Size = New System.Drawing.Size(90, 28)
        Me.Angle_Button.TabIndex = 22
        Me.Angle_Button.Text = "Angle"
        Me.Angle_Button.UseVisualStyleBackColor = True
        '
        'Shape_Propz_Button
        '
        Me.Shape_Propz_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Shape_Propz_Button.Location = New System.Drawing.Point(6, 53)
        Me.Shape_Propz_Button.Name = "Shape_Propz_Button"
        Me.Shape_Propz_Button.Size = New System.Drawing.Size(90, 28)
        Me.Shape_Propz_Button.TabIndex = 33
        Me.Shape_Propz_Button.Text = "Shape Propz"
        Me.Shape_Propz_Button.UseVisualStyleBackColor = True
        '
        'Queries
        '
        Me.Queries.BackColor = System.Drawing.Color.Gainsboro
        Me.Queries.Controls.Add(Me.Load_Shift)
        Me.Queries.Controls.Add(Me.Distance_Button)
        Me.Queries.Controls.Add(Me.Angle_Button)
        Me.Queries.Controls.Add(Me.Stress_Strain_Button)
        Me.Queries.Controls.Add(Me.Region_Analysis_Button)
        Me.Queries.Controls.Add(Me.Shape_Propz_Button)
        Me.Queries.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Queries.Location = New System.Drawing.Point(5, 237)
        Me.Queries.Name = "Queries"
        Me.Queries.Size = New System.Drawing.Size(194, 123)
        Me.Queries.TabIndex = 36
        Me.Queries.TabStop = False
        Me.Queries.Text = "Queries"
        '
        'Stress_Strain_Button
        '
        Me.Stress_Strain_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stress_Strain_Button.Location = New System.Drawing.Point(97, 53)
        Me.Stress_Strain_Button.Name = "Stress_Strain_Button"
        Me.Stress_Strain_Button.Size = New System.Drawing.Size(90, 28)
        Me.Stress_Strain_Button.TabIndex = 34
        Me.Stress_Strain_Button.Text = "Stress/Strain"
        Me.Stress_Strain_Button.UseVisualStyleBackColor = True
        '
        'Region_Analysis_Button
        '
        Me.Region_Analysis_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Region_Analysis_Button.Location = New System.Drawing.Point(6, 87)
        Me.Region_Analysis_Button.Name = "Region_Analysis_Button"
        Me.Region_Analysis_Button.Size = New System.Drawing.Size(90, 28)
        Me.Region_Analysis_Button.TabIndex = 20
        Me.Region_Analysis_Button.Text = "Region Analysis"
        Me.Region_Analysis_Button.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gainsboro
        Me.GroupBox1.Controls.Add(Me.clear_contours)
        Me.GroupBox1.Controls.Add(Me.Epsilon_zz)
        Me.GroupBox1.Controls.Add(Me.Threshold_Button)
        Me.GroupBox1.Controls.Add(Me.Sigma_xz)
        Me.GroupBox1.Controls.Add(Me.Sigma_zz)
        Me.GroupBox1.Controls.Add(Me.Sigma_yz)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 367)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(194, 129)
        Me.GroupBox1.TabIndex = 37
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Contours"
        '
        'clear_contours
        '
        Me.clear_contours.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clear_contours.Location = New System.Drawing.Point(6, 93)
        Me.clear_contours.Name = "clear_contours"
        Me.clear_contours.Size = New System.Drawing.Size(90, 28)
        Me.clear_contours.TabIndex = 16
        Me.clear_contours.Text = "None"
        Me.clear_contours.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gainsboro
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.stress_units)
        Me.GroupBox2.Controls.Add(Me.stress_row3)
        Me.GroupBox2.Controls.Add(Me.stress_row2)
        Me.GroupBox2.Controls.Add(Me.stress_row1)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(499, 707)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(412, 112)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Section Stress / Strain "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(31, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 14)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "min"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 14)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "max"
        '
        'stress_units
        '
        Me.stress_units.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.stress_units.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.stress_units.ColumnCount = 4
        Me.stress_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.stress_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.stress_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.stress_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.stress_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.stress_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.stress_units.Location = New System.Drawing.Point(56, 81)
        Me.stress_units.Name = "stress_units"
        Me.stress_units.RowCount = 1
        Me.stress_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 128.0!))
        Me.stress_units.Size = New System.Drawing.Size(315, 25)
        Me.stress_units.TabIndex = 10
        '
        'stress_row3
        '
        Me.stress_row3.BackColor = System.Drawing.Color.White
        Me.stress_row3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.stress_row3.ColumnCount = 4
        Me.stress_row3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.stress_row3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.stress_row3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.stress_row3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.stress_row3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.stress_row3.Location = New System.Drawing.Point(56, 60)
        Me.stress_row3.Margin = New System.Windows.Forms.Padding(0)
        Me.stress_row3.Name = "stress_row3"
        Me.stress_row3.RowCount = 1
        Me.stress_row3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 127.0!))
        Me.stress_row3.Size = New System.Drawing.Size(315, 24)
        Me.stress_row3.TabIndex = 11
        '
        'stress_row2
        '
        Me.stress_row2.BackColor = System.Drawing.Color.White
        Me.stress_row2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.stress_row2.ColumnCount = 4
        Me.stress_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.stress_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.stress_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.stress_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.stress_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.stress_row2.Location = New System.Drawing.Point(56, 39)
        Me.stress_row2.Name = "stress_row2"
        Me.stress_row2.RowCount = 1
        Me.stress_row2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 127.0!))
        Me.stress_row2.Size = New System.Drawing.Size(315, 24)
        Me.stress_row2.TabIndex = 9
        '
        'stress_row1
        '
        Me.stress_row1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.stress_row1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.stress_row1.ColumnCount = 4
        Me.stress_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.stress_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.stress_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.stress_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.stress_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.stress_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.stress_row1.Location = New System.Drawing.Point(56, 18)
        Me.stress_row1.Name = "stress_row1"
        Me.stress_row1.RowCount = 1
        Me.stress_row1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 126.0!))
        Me.stress_row1.Size = New System.Drawing.Size(315, 22)
        Me.stress_row1.TabIndex = 8
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gainsboro
        Me.GroupBox3.Controls.Add(Me.twist_units)
        Me.GroupBox3.Controls.Add(Me.twist_row2)
        Me.GroupBox3.Controls.Add(Me.twist_row1)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(917, 707)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(197, 112)
        Me.GroupBox3.TabIndex = 38
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Section Twist"
        '
        'twist_units
        '
        Me.twist_units.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.twist_units.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.twist_units.ColumnCount = 1
        Me.twist_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.twist_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.twist_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.twist_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.twist_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.twist_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.twist_units.Location = New System.Drawing.Point(45, 71)
        Me.twist_units.Name = "twist_units"
        Me.twist_units.RowCount = 1
        Me.twist_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 128.0!))
        Me.twist_units.Size = New System.Drawing.Size(105, 25)
        Me.twist_units.TabIndex = 10
        '
        'twist_row2
        '
        Me.twist_row2.BackColor = System.Drawing.Color.White
        Me.twist_row2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.twist_row2.ColumnCount = 1
        Me.twist_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.twist_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.twist_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.twist_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.twist_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.twist_row2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.twist_row2.Location = New System.Drawing.Point(45, 50)
        Me.twist_row2.Name = "twist_row2"
        Me.twist_row2.RowCount = 1
        Me.twist_row2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 127.0!))
        Me.twist_row2.Size = New System.Drawing.Size(105, 24)
        Me.twist_row2.TabIndex = 9
        '
        'twist_row1
        '
        Me.twist_row1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.twist_row1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.twist_row1.ColumnCount = 1
        Me.twist_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.twist_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.twist_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.twist_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.twist_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.twist_row1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.twist_row1.Location = New System.Drawing.Point(45, 29)
        Me.twist_row1.Name = "twist_row1"
        Me.twist_row1.RowCount = 1
        Me.twist_row1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 126.0!))
        Me.twist_row1.Size = New System.Drawing.Size(105, 22)
        Me.twist_row1.TabIndex = 8
        '
        'cover_panel
        '
        Me.cover_panel.BackColor = System.Drawing.Color.White
        Me.cover_panel.Location = New System.Drawing.Point(938, 4)
        Me.cover_panel.Name = "cover_panel"
        Me.cover_panel.Size = New System.Drawing.Size(80, 9)
        Me.cover_panel.TabIndex = 39
        '
        'Chart_Control_Group
        '
        Me.Chart_Control_Group.BackColor = System.Drawing.Color.White
        Me.Chart_Control_Group.Controls.Add(Me.chart_reset)
        Me.Chart_Control_Group.Controls.Add(Me.chart_center)
        Me.Chart_Control_Group.Controls.Add(Me.chart_zoom_out)
        Me.Chart_Control_Group.Controls.Add(Me.chart_zoom_in)
        Me.Chart_Control_Group.Controls.Add(Me.chart_pan_right)
        Me.Chart_Control_Group.Controls.Add(Me.chart_pan_left)
        Me.Chart_Control_Group.Controls.Add(Me.chart_pan_down)
        Me.Chart_Control_Group.Controls.Add(Me.chart_pan_up)
        Me.Chart_Control_Group.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Chart_Control_Group.Location = New System.Drawing.Point(3, 4)
        Me.Chart_Control_Group.Name = "Chart_Control_Group"
        Me.Chart_Control_Group.Size = New System.Drawing.Size(83, 401)
        Me.Chart_Control_Group.TabIndex = 40
        Me.Chart_Control_Group.TabStop = False
        Me.Chart_Control_Group.Text = "Chart Tools"
        '
        'chart_reset
        '
        Me.chart_reset.BackColor = System.Drawing.Color.Silver
        Me.chart_reset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chart_reset.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chart_reset.Location = New System.Drawing.Point(14, 337)
        Me.chart_reset.Name = "chart_reset"
        Me.chart_reset.Size = New System.Drawing.Size(55, 45)
        Me.chart_reset.TabIndex = 7
        Me.chart_reset.Text = "Reset"
        Me.chart_reset.UseVisualStyleBackColor = False
        '
        'chart_center
        '
        Me.chart_center.BackColor = System.Drawing.Color.Silver
        Me.chart_center.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chart_center.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chart_center.Location = New System.Drawing.Point(14, 292)
        Me.chart_center.Name = "chart_center"
        Me.chart_center.Size = New System.Drawing.Size(55, 45)
        Me.chart_center.TabIndex = 6
        Me.chart_center.Text = "Center"
        Me.chart_center.UseVisualStyleBackColor = False
        '
        'chart_zoom_out
        '
        Me.chart_zoom_out.BackgroundImage = CType(resources.GetObject("chart_zoom_out.BackgroundImage"), System.Drawing.Image)
        Me.chart_zoom_out.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chart_zoom_out.Location = New System.Drawing.Point(14, 247)
        Me.chart_zoom_out.Name = "chart_zoom_out"
        Me.chart_zoom_out.Size = New System.Drawing.Size(55, 45)
        Me.chart_zoom_out.TabIndex = 5
        Me.chart_zoom_out.UseVisualStyleBackColor = True
        '
        'chart_zoom_in
        '
        Me.chart_zoom_in.BackgroundImage = CType(resources.GetObject("chart_zoom_in.BackgroundImage"), System.Drawing.Image)
        Me.chart_zoom_in.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chart_zoom_in.Location = New System.Drawing.Point(14, 202)
        Me.chart_zoom_in.Name = "chart_zoom_in"
        Me.chart_zoom_in.Size = New System.Drawing.Size(55, 45)
        Me.chart_zoom_in.TabIndex = 4
        Me.chart_zoom_in.UseVisualStyleBackColor = True
        '
        'chart_pan_right
        '
        Me.chart_pan_right.BackgroundImage = CType(resources.GetObject("chart_pan_right.BackgroundImage"), System.Drawing.Image)
        Me.chart_pan_right.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chart_pan_right.Location = New System.Drawing.Point(14, 157)
        Me.chart_pan_right.Name = "chart_pan_right"
        Me.chart_pan_right.Size = New System.Drawing.Size(55, 45)
        Me.chart_pan_right.TabIndex = 3
        Me.chart_pan_right.UseVisualStyleBackColor = True
        '
        'chart_pan_left
        '
        Me.chart_pan_left.BackgroundImage = CType(resources.GetObject("chart_pan_left.BackgroundImage"), System.Drawing.Image)
        Me.chart_pan_left.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chart_pan_left.Location = New System.Drawing.Point(14, 112)
        Me.chart_pan_left.Name = "chart_pan_left"
        Me.chart_pan_left.Size = New System.Drawing.Size(55, 45)
        Me.chart_pan_left.TabIndex = 2
        Me.chart_pan_left.UseVisualStyleBackColor = True
        '
        'chart_pan_down
        '
        Me.chart_pan_down.BackgroundImage = CType(resources.GetObject("chart_pan_down.BackgroundImage"), System.Drawing.Image)
        Me.chart_pan_down.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chart_pan_down.Location = New System.Drawing.Point(14, 67)
        Me.chart_pan_down.Name = "chart_pan_down"
        Me.chart_pan_down.Size = New System.Drawing.Size(55, 45)
        Me.chart_pan_down.TabIndex = 1
        Me.chart_pan_down.UseVisualStyleBackColor = True
        '
        'chart_pan_up
        '
        Me.chart_pan_up.BackgroundImage = CType(resources.GetObject("chart_pan_up.BackgroundImage"), System.Drawing.Image)
        Me.chart_pan_up.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chart_pan_up.Location = New System.Drawing.Point(14, 22)
        Me.chart_pan_up.Name = "chart_pan_up"
        Me.chart_pan_up.Size = New System.Drawing.Size(55, 45)
        Me.chart_pan_up.TabIndex = 0
        Me.chart_pan_up.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'MAD_Propz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(1120, 822)
        Me.Controls.Add(Me.Point_Picking_Cancel)
        Me.Controls.Add(Me.Chart_Control_Group)
        Me.Controls.Add(Me.cover_panel)
        Me.Controls.Add(Me.Chart)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Stress_Box)
        Me.Controls.Add(Me.Toggles)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Queries)
        Me.Controls.Add(Me.Toolbox)
        Me.Controls.Add(Me.Shape_Box)
        Me.Controls.Add(Me.Large_Panel)
        Me.Controls.Add(Me.Plot_Label)
        Me.Controls.Add(Me.Range)
        Me.Controls.Add(Me.range_panel_8)
        Me.Controls.Add(Me.range_panel_9)
        Me.Controls.Add(Me.range_panel_5)
        Me.Controls.Add(Me.range_panel_7)
        Me.Controls.Add(Me.range_panel_4)
        Me.Controls.Add(Me.range_panel_6)
        Me.Controls.Add(Me.range_panel_3)
        Me.Controls.Add(Me.range_panel_2)
        Me.Controls.Add(Me.range_panel_1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Properties_Box)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "MAD_Propz"
        Me.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "M.A.D. Propz v1.0"
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Shape_Box.ResumeLayout(False)
        Me.Shape_Box.PerformLayout()
        Me.Toggles.ResumeLayout(False)
        Me.Stress_Box.ResumeLayout(False)
        Me.Properties_Box.ResumeLayout(False)
        Me.Toolbox.ResumeLayout(False)
        Me.Queries.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.Chart_Control_Group.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
