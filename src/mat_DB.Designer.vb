<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mat_DB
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
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Homo_DB = New System.Windows.Forms.DataGridView
        Me.number = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.mat_name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.E1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.E2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.v12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Compo_DB = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.comp_name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ply_mat = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.angles_1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.angles_2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.angles_3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.angles_4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.counts_1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.counts_2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.counts_3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.counts_4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.comp_E1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.comp_E2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.comp_G12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.comp_v12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.import = New System.Windows.Forms.Button
        Me.ok_button = New System.Windows.Forms.Button
        Me.cancel_button = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.export = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.Homo_DB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Compo_DB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Homo_DB)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(766, 245)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Materials"
        '
        'Homo_DB
        '
        Me.Homo_DB.AllowUserToResizeColumns = False
        Me.Homo_DB.AllowUserToResizeRows = False
        Me.Homo_DB.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Homo_DB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.Homo_DB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Homo_DB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.number, Me.mat_name, Me.E1, Me.E2, Me.G12, Me.v12})
        Me.Homo_DB.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.Homo_DB.Location = New System.Drawing.Point(25, 24)
        Me.Homo_DB.Name = "Homo_DB"
        Me.Homo_DB.RowHeadersWidth = 35
        Me.Homo_DB.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Homo_DB.Size = New System.Drawing.Size(717, 199)
        Me.Homo_DB.TabIndex = 0
        '
        'number
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.number.DefaultCellStyle = DataGridViewCellStyle22
        Me.number.DividerWidth = 1
        Me.number.HeaderText = "#"
        Me.number.Name = "number"
        Me.number.ReadOnly = True
        Me.number.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.number.Width = 35
        '
        'mat_name
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.mat_name.DefaultCellStyle = DataGridViewCellStyle23
        Me.mat_name.DividerWidth = 1
        Me.mat_name.HeaderText = "Name"
        Me.mat_name.Name = "mat_name"
        Me.mat_name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.mat_name.Width = 125
        '
        'E1
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.E1.DefaultCellStyle = DataGridViewCellStyle24
        Me.E1.DividerWidth = 1
        Me.E1.HeaderText = "E1 (GPa)"
        Me.E1.Name = "E1"
        Me.E1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.E1.Width = 125
        '
        'E2
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.E2.DefaultCellStyle = DataGridViewCellStyle25
        Me.E2.DividerWidth = 1
        Me.E2.HeaderText = "E2 (GPa)"
        Me.E2.Name = "E2"
        Me.E2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.E2.Width = 125
        '
        'G12
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.G12.DefaultCellStyle = DataGridViewCellStyle20
        Me.G12.DividerWidth = 1
        Me.G12.HeaderText = "G12 (GPa)"
        Me.G12.Name = "G12"
        Me.G12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.G12.Width = 125
        '
        'v12
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.v12.DefaultCellStyle = DataGridViewCellStyle26
        Me.v12.DividerWidth = 1
        Me.v12.HeaderText = "v12"
        Me.v12.Name = "v12"
        Me.v12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.v12.Width = 125
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Compo_DB)
        Me.GroupBox2.Location = New System.Drawing.Point(20, 277)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1021, 245)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Layered Composites"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(451, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Ply Counts"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(310, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Ply Angles"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Compo_DB
        '
        Me.Compo_DB.AllowUserToResizeColumns = False
        Me.Compo_DB.AllowUserToResizeRows = False
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Compo_DB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.Compo_DB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Compo_DB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.comp_name, Me.ply_mat, Me.angles_1, Me.angles_2, Me.angles_3, Me.angles_4, Me.counts_1, Me.counts_2, Me.counts_3, Me.counts_4, Me.comp_E1, Me.comp_E2, Me.comp_G12, Me.comp_v12})
        Me.Compo_DB.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.Compo_DB.Location = New System.Drawing.Point(24, 29)
        Me.Compo_DB.Name = "Compo_DB"
        Me.Compo_DB.RowHeadersWidth = 35
        Me.Compo_DB.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Compo_DB.Size = New System.Drawing.Size(977, 199)
        Me.Compo_DB.TabIndex = 0
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn1.DividerWidth = 1
        Me.DataGridViewTextBoxColumn1.HeaderText = "#"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 35
        '
        'comp_name
        '
        Me.comp_name.DividerWidth = 1
        Me.comp_name.HeaderText = "Composite Name"
        Me.comp_name.Name = "comp_name"
        Me.comp_name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.comp_name.Width = 111
        '
        'ply_mat
        '
        Me.ply_mat.DividerWidth = 1
        Me.ply_mat.HeaderText = "Ply Material"
        Me.ply_mat.Name = "ply_mat"
        Me.ply_mat.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'angles_1
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.angles_1.DefaultCellStyle = DataGridViewCellStyle9
        Me.angles_1.HeaderText = ""
        Me.angles_1.Name = "angles_1"
        Me.angles_1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.angles_1.Width = 35
        '
        'angles_2
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.angles_2.DefaultCellStyle = DataGridViewCellStyle10
        Me.angles_2.HeaderText = ""
        Me.angles_2.Name = "angles_2"
        Me.angles_2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.angles_2.Width = 35
        '
        'angles_3
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.angles_3.DefaultCellStyle = DataGridViewCellStyle11
        Me.angles_3.HeaderText = ""
        Me.angles_3.Name = "angles_3"
        Me.angles_3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.angles_3.Width = 35
        '
        'angles_4
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.angles_4.DefaultCellStyle = DataGridViewCellStyle12
        Me.angles_4.DividerWidth = 1
        Me.angles_4.HeaderText = ""
        Me.angles_4.Name = "angles_4"
        Me.angles_4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.angles_4.Width = 35
        '
        'counts_1
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.counts_1.DefaultCellStyle = DataGridViewCellStyle13
        Me.counts_1.HeaderText = ""
        Me.counts_1.Name = "counts_1"
        Me.counts_1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.counts_1.Width = 35
        '
        'counts_2
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.counts_2.DefaultCellStyle = DataGridViewCellStyle14
        Me.counts_2.HeaderText = ""
        Me.counts_2.Name = "counts_2"
        Me.counts_2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.counts_2.Width = 35
        '
        'counts_3
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.counts_3.DefaultCellStyle = DataGridViewCellStyle16
        Me.counts_3.HeaderText = ""
        Me.counts_3.Name = "counts_3"
        Me.counts_3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.counts_3.Width = 35
        '
        'counts_4
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.counts_4.DefaultCellStyle = DataGridViewCellStyle17
        Me.counts_4.DividerWidth = 1
        Me.counts_4.HeaderText = ""
        Me.counts_4.Name = "counts_4"
        Me.counts_4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.counts_4.Width = 35
        '
        'comp_E1
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.comp_E1.DefaultCellStyle = DataGridViewCellStyle18
        Me.comp_E1.DividerWidth = 1
        Me.comp_E1.HeaderText = "E1 (GPa)"
        Me.comp_E1.Name = "comp_E1"
        Me.comp_E1.ReadOnly = True
        Me.comp_E1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'comp_E2
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.comp_E2.DefaultCellStyle = DataGridViewCellStyle21
        Me.comp_E2.HeaderText = "E2 (GPa)"
        Me.comp_E2.Name = "comp_E2"
        Me.comp_E2.ReadOnly = True
        Me.comp_E2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'comp_G12
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.comp_G12.DefaultCellStyle = DataGridViewCellStyle7
        Me.comp_G12.DividerWidth = 1
        Me.comp_G12.HeaderText = "G12 (GPa)"
        Me.comp_G12.Name = "comp_G12"
        Me.comp_G12.ReadOnly = True
        Me.comp_G12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'comp_v12
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.comp_v12.DefaultCellStyle = DataGridViewCellStyle27
        Me.comp_v12.DividerWidth = 1
        Me.comp_v12.HeaderText = "v12"
        Me.comp_v12.Name = "comp_v12"
        Me.comp_v12.ReadOnly = True
        Me.comp_v12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.comp_v12.Width = 95
        '
        'import
        '
        Me.import.Location = New System.Drawing.Point(853, 43)
        Me.import.Name = "import"
        Me.import.Size = New System.Drawing.Size(124, 31)
        Me.import.TabIndex = 2
        Me.import.Text = "IMPORT SESSION"
        Me.import.UseVisualStyleBackColor = True
        '
        'ok_button
        '
        Me.ok_button.Location = New System.Drawing.Point(853, 147)
        Me.ok_button.Name = "ok_button"
        Me.ok_button.Size = New System.Drawing.Size(124, 31)
        Me.ok_button.TabIndex = 4
        Me.ok_button.Text = "OK"
        Me.ok_button.UseVisualStyleBackColor = True
        '
        'cancel_button
        '
        Me.cancel_button.Location = New System.Drawing.Point(853, 199)
        Me.cancel_button.Name = "cancel_button"
        Me.cancel_button.Size = New System.Drawing.Size(124, 31)
        Me.cancel_button.TabIndex = 5
        Me.cancel_button.Text = "CANCEL"
        Me.cancel_button.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.CheckFileExists = False
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog1"
        '
        'export
        '
        Me.export.Location = New System.Drawing.Point(853, 95)
        Me.export.Name = "export"
        Me.export.Size = New System.Drawing.Size(124, 31)
        Me.export.TabIndex = 3
        Me.export.Text = "EXPORT SESSION"
        Me.export.UseVisualStyleBackColor = True
        '
        'mat_DB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1053, 545)
        Me.Controls.Add(Me.cancel_button)
        Me.Controls.Add(Me.ok_button)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.export)
        Me.Controls.Add(Me.import)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "mat_DB"
        Me.Text = "Materials Database"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.Homo_DB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.Compo_DB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents shit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Compo_DB As System.Windows.Forms.DataGridView
    Friend WithEvents ply_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Homo_DB As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents import As System.Windows.Forms.Button
    Friend WithEvents ok_button As System.Windows.Forms.Button
    Friend WithEvents cancel_button As System.Windows.Forms.Button
    Friend WithEvents number As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mat_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents E1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents E2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents v12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comp_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ply_mat As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents angles_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents angles_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents angles_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents angles_4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents counts_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents counts_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents counts_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents counts_4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comp_E1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comp_E2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comp_G12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comp_v12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents export As System.Windows.Forms.Button
End Class
