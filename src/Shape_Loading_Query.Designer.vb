<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Shape_Loading_Query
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
        Me.cancel = New System.Windows.Forms.Button
        Me.My_label = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Vx_label = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Vx = New System.Windows.Forms.TextBox
        Me.Mz_label = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Mz = New System.Windows.Forms.TextBox
        Me.Mx_label = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Mx = New System.Windows.Forms.TextBox
        Me.Vy_label = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Vy = New System.Windows.Forms.TextBox
        Me.Pz_label = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Pz = New System.Windows.Forms.TextBox
        Me.sigxz_max_label = New System.Windows.Forms.Label
        Me.sigyz_max_label = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.sigyz_max = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.sigxz_max = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.epszz_avg = New System.Windows.Forms.TextBox
        Me.sigzz_avg_label = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.sigzz_avg = New System.Windows.Forms.TextBox
        Me.sigxz_avg_label = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.epszz_max = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.epszz_min = New System.Windows.Forms.TextBox
        Me.sigyz_avg_label = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.sigyz_avg = New System.Windows.Forms.TextBox
        Me.sigyz_min_label = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.sigyz_min = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.sigxz_avg = New System.Windows.Forms.TextBox
        Me.sigxz_min_label = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.sigxz_min = New System.Windows.Forms.TextBox
        Me.sigzz_max_label = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.sigzz_max = New System.Windows.Forms.TextBox
        Me.sigzz_min_label = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.sigzz_min = New System.Windows.Forms.TextBox
        Me.Shape_List_Selection = New System.Windows.Forms.ComboBox
        Me.My_ = New System.Windows.Forms.TextBox
        Me.A_label = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Area = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancel.Location = New System.Drawing.Point(232, 402)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(76, 28)
        Me.cancel.TabIndex = 199
        Me.cancel.Text = "CANCEL"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'My_label
        '
        Me.My_label.AutoSize = True
        Me.My_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.My_label.Location = New System.Drawing.Point(457, 136)
        Me.My_label.Name = "My_label"
        Me.My_label.Size = New System.Drawing.Size(34, 14)
        Me.My_label.TabIndex = 198
        Me.My_label.Text = "N-mm"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(324, 135)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(26, 17)
        Me.Label23.TabIndex = 197
        Me.Label23.Text = "My"
        '
        'Vx_label
        '
        Me.Vx_label.AutoSize = True
        Me.Vx_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vx_label.Location = New System.Drawing.Point(210, 136)
        Me.Vx_label.Name = "Vx_label"
        Me.Vx_label.Size = New System.Drawing.Size(14, 14)
        Me.Vx_label.TabIndex = 195
        Me.Vx_label.Text = "N"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(81, 135)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(24, 17)
        Me.Label25.TabIndex = 194
        Me.Label25.Text = "Vx"
        '
        'Vx
        '
        Me.Vx.Enabled = False
        Me.Vx.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vx.Location = New System.Drawing.Point(107, 132)
        Me.Vx.Name = "Vx"
        Me.Vx.Size = New System.Drawing.Size(100, 22)
        Me.Vx.TabIndex = 193
        '
        'Mz_label
        '
        Me.Mz_label.AutoSize = True
        Me.Mz_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mz_label.Location = New System.Drawing.Point(457, 162)
        Me.Mz_label.Name = "Mz_label"
        Me.Mz_label.Size = New System.Drawing.Size(34, 14)
        Me.Mz_label.TabIndex = 192
        Me.Mz_label.Text = "N-mm"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(323, 161)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(27, 17)
        Me.Label27.TabIndex = 191
        Me.Label27.Text = "Mz"
        '
        'Mz
        '
        Me.Mz.Enabled = False
        Me.Mz.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mz.Location = New System.Drawing.Point(354, 158)
        Me.Mz.Name = "Mz"
        Me.Mz.Size = New System.Drawing.Size(100, 22)
        Me.Mz.TabIndex = 190
        '
        'Mx_label
        '
        Me.Mx_label.AutoSize = True
        Me.Mx_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mx_label.Location = New System.Drawing.Point(457, 108)
        Me.Mx_label.Name = "Mx_label"
        Me.Mx_label.Size = New System.Drawing.Size(34, 14)
        Me.Mx_label.TabIndex = 189
        Me.Mx_label.Text = "N-mm"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(324, 107)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(26, 17)
        Me.Label29.TabIndex = 188
        Me.Label29.Text = "Mx"
        '
        'Mx
        '
        Me.Mx.Enabled = False
        Me.Mx.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mx.Location = New System.Drawing.Point(353, 104)
        Me.Mx.Name = "Mx"
        Me.Mx.Size = New System.Drawing.Size(100, 22)
        Me.Mx.TabIndex = 187
        '
        'Vy_label
        '
        Me.Vy_label.AutoSize = True
        Me.Vy_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vy_label.Location = New System.Drawing.Point(210, 162)
        Me.Vy_label.Name = "Vy_label"
        Me.Vy_label.Size = New System.Drawing.Size(14, 14)
        Me.Vy_label.TabIndex = 186
        Me.Vy_label.Text = "N"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(79, 161)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(23, 17)
        Me.Label31.TabIndex = 185
        Me.Label31.Text = "Vy"
        '
        'Vy
        '
        Me.Vy.Enabled = False
        Me.Vy.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vy.Location = New System.Drawing.Point(107, 158)
        Me.Vy.Name = "Vy"
        Me.Vy.Size = New System.Drawing.Size(100, 22)
        Me.Vy.TabIndex = 184
        '
        'Pz_label
        '
        Me.Pz_label.AutoSize = True
        Me.Pz_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pz_label.Location = New System.Drawing.Point(210, 108)
        Me.Pz_label.Name = "Pz_label"
        Me.Pz_label.Size = New System.Drawing.Size(14, 14)
        Me.Pz_label.TabIndex = 183
        Me.Pz_label.Text = "N"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(78, 107)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(26, 17)
        Me.Label33.TabIndex = 182
        Me.Label33.Text = "Pz"
        '
        'Pz
        '
        Me.Pz.Enabled = False
        Me.Pz.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pz.Location = New System.Drawing.Point(107, 104)
        Me.Pz.Name = "Pz"
        Me.Pz.Size = New System.Drawing.Size(100, 22)
        Me.Pz.TabIndex = 181
        '
        'sigxz_max_label
        '
        Me.sigxz_max_label.AutoSize = True
        Me.sigxz_max_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigxz_max_label.Location = New System.Drawing.Point(210, 371)
        Me.sigxz_max_label.Name = "sigxz_max_label"
        Me.sigxz_max_label.Size = New System.Drawing.Size(27, 14)
        Me.sigxz_max_label.TabIndex = 180
        Me.sigxz_max_label.Text = "MPa"
        '
        'sigyz_max_label
        '
        Me.sigyz_max_label.AutoSize = True
        Me.sigyz_max_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigyz_max_label.Location = New System.Drawing.Point(457, 371)
        Me.sigyz_max_label.Name = "sigyz_max_label"
        Me.sigyz_max_label.Size = New System.Drawing.Size(27, 14)
        Me.sigyz_max_label.TabIndex = 179
        Me.sigyz_max_label.Text = "MPa"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(272, 370)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(78, 17)
        Me.Label20.TabIndex = 178
        Me.Label20.Text = "sig yz max"
        '
        'sigyz_max
        '
        Me.sigyz_max.Enabled = False
        Me.sigyz_max.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigyz_max.Location = New System.Drawing.Point(354, 367)
        Me.sigyz_max.Name = "sigyz_max"
        Me.sigyz_max.Size = New System.Drawing.Size(100, 22)
        Me.sigyz_max.TabIndex = 177
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(26, 370)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 17)
        Me.Label21.TabIndex = 176
        Me.Label21.Text = "sig xz max"
        '
        'sigxz_max
        '
        Me.sigxz_max.Enabled = False
        Me.sigxz_max.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigxz_max.Location = New System.Drawing.Point(107, 367)
        Me.sigxz_max.Name = "sigxz_max"
        Me.sigxz_max.Size = New System.Drawing.Size(100, 22)
        Me.sigxz_max.TabIndex = 175
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(457, 241)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 14)
        Me.Label16.TabIndex = 174
        Me.Label16.Text = "microstrain"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(271, 240)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(79, 17)
        Me.Label17.TabIndex = 173
        Me.Label17.Text = "eps zz avg"
        '
        'epszz_avg
        '
        Me.epszz_avg.Enabled = False
        Me.epszz_avg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.epszz_avg.Location = New System.Drawing.Point(353, 237)
        Me.epszz_avg.Name = "epszz_avg"
        Me.epszz_avg.Size = New System.Drawing.Size(100, 22)
        Me.epszz_avg.TabIndex = 172
        '
        'sigzz_avg_label
        '
        Me.sigzz_avg_label.AutoSize = True
        Me.sigzz_avg_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigzz_avg_label.Location = New System.Drawing.Point(210, 241)
        Me.sigzz_avg_label.Name = "sigzz_avg_label"
        Me.sigzz_avg_label.Size = New System.Drawing.Size(27, 14)
        Me.sigzz_avg_label.TabIndex = 171
        Me.sigzz_avg_label.Text = "MPa"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(30, 240)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 17)
        Me.Label15.TabIndex = 170
        Me.Label15.Text = "sig zz avg"
        '
        'sigzz_avg
        '
        Me.sigzz_avg.Enabled = False
        Me.sigzz_avg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigzz_avg.Location = New System.Drawing.Point(107, 237)
        Me.sigzz_avg.Name = "sigzz_avg"
        Me.sigzz_avg.Size = New System.Drawing.Size(100, 22)
        Me.sigzz_avg.TabIndex = 169
        '
        'sigxz_avg_label
        '
        Me.sigxz_avg_label.AutoSize = True
        Me.sigxz_avg_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigxz_avg_label.Location = New System.Drawing.Point(210, 343)
        Me.sigxz_avg_label.Name = "sigxz_avg_label"
        Me.sigxz_avg_label.Size = New System.Drawing.Size(27, 14)
        Me.sigxz_avg_label.TabIndex = 168
        Me.sigxz_avg_label.Text = "MPa"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(457, 267)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 14)
        Me.Label9.TabIndex = 167
        Me.Label9.Text = "microstrain"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(266, 266)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 17)
        Me.Label13.TabIndex = 166
        Me.Label13.Text = "eps zz max"
        '
        'epszz_max
        '
        Me.epszz_max.Enabled = False
        Me.epszz_max.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.epszz_max.Location = New System.Drawing.Point(354, 263)
        Me.epszz_max.Name = "epszz_max"
        Me.epszz_max.Size = New System.Drawing.Size(100, 22)
        Me.epszz_max.TabIndex = 165
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(457, 213)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 14)
        Me.Label1.TabIndex = 164
        Me.Label1.Text = "microstrain"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(270, 212)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 17)
        Me.Label2.TabIndex = 163
        Me.Label2.Text = "eps zz min"
        '
        'epszz_min
        '
        Me.epszz_min.Enabled = False
        Me.epszz_min.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.epszz_min.Location = New System.Drawing.Point(353, 209)
        Me.epszz_min.Name = "epszz_min"
        Me.epszz_min.Size = New System.Drawing.Size(100, 22)
        Me.epszz_min.TabIndex = 162
        '
        'sigyz_avg_label
        '
        Me.sigyz_avg_label.AutoSize = True
        Me.sigyz_avg_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigyz_avg_label.Location = New System.Drawing.Point(457, 343)
        Me.sigyz_avg_label.Name = "sigyz_avg_label"
        Me.sigyz_avg_label.Size = New System.Drawing.Size(27, 14)
        Me.sigyz_avg_label.TabIndex = 161
        Me.sigyz_avg_label.Text = "MPa"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(277, 342)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 17)
        Me.Label6.TabIndex = 160
        Me.Label6.Text = "sig yz avg"
        '
        'sigyz_avg
        '
        Me.sigyz_avg.Enabled = False
        Me.sigyz_avg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigyz_avg.Location = New System.Drawing.Point(354, 339)
        Me.sigyz_avg.Name = "sigyz_avg"
        Me.sigyz_avg.Size = New System.Drawing.Size(100, 22)
        Me.sigyz_avg.TabIndex = 159
        '
        'sigyz_min_label
        '
        Me.sigyz_min_label.AutoSize = True
        Me.sigyz_min_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigyz_min_label.Location = New System.Drawing.Point(457, 315)
        Me.sigyz_min_label.Name = "sigyz_min_label"
        Me.sigyz_min_label.Size = New System.Drawing.Size(27, 14)
        Me.sigyz_min_label.TabIndex = 158
        Me.sigyz_min_label.Text = "MPa"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(276, 314)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 17)
        Me.Label8.TabIndex = 157
        Me.Label8.Text = "sig yz min"
        '
        'sigyz_min
        '
        Me.sigyz_min.Enabled = False
        Me.sigyz_min.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigyz_min.Location = New System.Drawing.Point(354, 311)
        Me.sigyz_min.Name = "sigyz_min"
        Me.sigyz_min.Size = New System.Drawing.Size(100, 22)
        Me.sigyz_min.TabIndex = 156
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(31, 342)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 17)
        Me.Label12.TabIndex = 155
        Me.Label12.Text = "sig xz avg"
        '
        'sigxz_avg
        '
        Me.sigxz_avg.Enabled = False
        Me.sigxz_avg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigxz_avg.Location = New System.Drawing.Point(107, 339)
        Me.sigxz_avg.Name = "sigxz_avg"
        Me.sigxz_avg.Size = New System.Drawing.Size(100, 22)
        Me.sigxz_avg.TabIndex = 154
        '
        'sigxz_min_label
        '
        Me.sigxz_min_label.AutoSize = True
        Me.sigxz_min_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigxz_min_label.Location = New System.Drawing.Point(210, 315)
        Me.sigxz_min_label.Name = "sigxz_min_label"
        Me.sigxz_min_label.Size = New System.Drawing.Size(27, 14)
        Me.sigxz_min_label.TabIndex = 153
        Me.sigxz_min_label.Text = "MPa"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(30, 314)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 17)
        Me.Label10.TabIndex = 152
        Me.Label10.Text = "sig xz min"
        '
        'sigxz_min
        '
        Me.sigxz_min.Enabled = False
        Me.sigxz_min.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigxz_min.Location = New System.Drawing.Point(107, 311)
        Me.sigxz_min.Name = "sigxz_min"
        Me.sigxz_min.Size = New System.Drawing.Size(100, 22)
        Me.sigxz_min.TabIndex = 151
        '
        'sigzz_max_label
        '
        Me.sigzz_max_label.AutoSize = True
        Me.sigzz_max_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigzz_max_label.Location = New System.Drawing.Point(210, 267)
        Me.sigzz_max_label.Name = "sigzz_max_label"
        Me.sigzz_max_label.Size = New System.Drawing.Size(27, 14)
        Me.sigzz_max_label.TabIndex = 150
        Me.sigzz_max_label.Text = "MPa"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(25, 266)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 17)
        Me.Label5.TabIndex = 149
        Me.Label5.Text = "sig zz max"
        '
        'sigzz_max
        '
        Me.sigzz_max.Enabled = False
        Me.sigzz_max.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigzz_max.Location = New System.Drawing.Point(107, 263)
        Me.sigzz_max.Name = "sigzz_max"
        Me.sigzz_max.Size = New System.Drawing.Size(100, 22)
        Me.sigzz_max.TabIndex = 148
        '
        'sigzz_min_label
        '
        Me.sigzz_min_label.AutoSize = True
        Me.sigzz_min_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigzz_min_label.Location = New System.Drawing.Point(210, 213)
        Me.sigzz_min_label.Name = "sigzz_min_label"
        Me.sigzz_min_label.Size = New System.Drawing.Size(27, 14)
        Me.sigzz_min_label.TabIndex = 147
        Me.sigzz_min_label.Text = "MPa"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(29, 212)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 17)
        Me.Label3.TabIndex = 146
        Me.Label3.Text = "sig zz min"
        '
        'sigzz_min
        '
        Me.sigzz_min.Enabled = False
        Me.sigzz_min.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigzz_min.Location = New System.Drawing.Point(107, 209)
        Me.sigzz_min.Name = "sigzz_min"
        Me.sigzz_min.Size = New System.Drawing.Size(100, 22)
        Me.sigzz_min.TabIndex = 145
        '
        'Shape_List_Selection
        '
        Me.Shape_List_Selection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Shape_List_Selection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Shape_List_Selection.FormattingEnabled = True
        Me.Shape_List_Selection.ItemHeight = 16
        Me.Shape_List_Selection.Location = New System.Drawing.Point(163, 17)
        Me.Shape_List_Selection.Name = "Shape_List_Selection"
        Me.Shape_List_Selection.Size = New System.Drawing.Size(214, 24)
        Me.Shape_List_Selection.TabIndex = 144
        '
        'My_
        '
        Me.My_.Enabled = False
        Me.My_.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.My_.Location = New System.Drawing.Point(354, 132)
        Me.My_.Name = "My_"
        Me.My_.Size = New System.Drawing.Size(100, 22)
        Me.My_.TabIndex = 200
        '
        'A_label
        '
        Me.A_label.AutoSize = True
        Me.A_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.A_label.Location = New System.Drawing.Point(323, 63)
        Me.A_label.Name = "A_label"
        Me.A_label.Size = New System.Drawing.Size(34, 14)
        Me.A_label.TabIndex = 248
        Me.A_label.Text = "mm^2"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(181, 61)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 17)
        Me.Label7.TabIndex = 247
        Me.Label7.Text = "Area"
        '
        'Area
        '
        Me.Area.Enabled = False
        Me.Area.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Area.Location = New System.Drawing.Point(220, 59)
        Me.Area.Name = "Area"
        Me.Area.Size = New System.Drawing.Size(100, 22)
        Me.Area.TabIndex = 246
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(94, 451)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(353, 15)
        Me.Label4.TabIndex = 249
        Me.Label4.Text = "Note that moments are about centroid of selected shape/region"
        '
        'Shape_Loading_Query
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(540, 477)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.A_label)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Area)
        Me.Controls.Add(Me.My_)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.My_label)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Vx_label)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Vx)
        Me.Controls.Add(Me.Mz_label)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Mz)
        Me.Controls.Add(Me.Mx_label)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Mx)
        Me.Controls.Add(Me.Vy_label)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Vy)
        Me.Controls.Add(Me.Pz_label)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Pz)
        Me.Controls.Add(Me.sigxz_max_label)
        Me.Controls.Add(Me.sigyz_max_label)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.sigyz_max)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.sigxz_max)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.epszz_avg)
        Me.Controls.Add(Me.sigzz_avg_label)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.sigzz_avg)
        Me.Controls.Add(Me.sigxz_avg_label)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.epszz_max)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.epszz_min)
        Me.Controls.Add(Me.sigyz_avg_label)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.sigyz_avg)
        Me.Controls.Add(Me.sigyz_min_label)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.sigyz_min)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.sigxz_avg)
        Me.Controls.Add(Me.sigxz_min_label)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.sigxz_min)
        Me.Controls.Add(Me.sigzz_max_label)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.sigzz_max)
        Me.Controls.Add(Me.sigzz_min_label)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.sigzz_min)
        Me.Controls.Add(Me.Shape_List_Selection)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Shape_Loading_Query"
        Me.Text = "Shape / Region Analysis"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents My_label As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Vx_label As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Vx As System.Windows.Forms.TextBox
    Friend WithEvents Mz_label As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Mz As System.Windows.Forms.TextBox
    Friend WithEvents Mx_label As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Mx As System.Windows.Forms.TextBox
    Friend WithEvents Vy_label As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Vy As System.Windows.Forms.TextBox
    Friend WithEvents Pz_label As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Pz As System.Windows.Forms.TextBox
    Friend WithEvents sigxz_max_label As System.Windows.Forms.Label
    Friend WithEvents sigyz_max_label As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents sigyz_max As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents sigxz_max As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents epszz_avg As System.Windows.Forms.TextBox
    Friend WithEvents sigzz_avg_label As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents sigzz_avg As System.Windows.Forms.TextBox
    Friend WithEvents sigxz_avg_label As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents epszz_max As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents epszz_min As System.Windows.Forms.TextBox
    Friend WithEvents sigyz_avg_label As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents sigyz_avg As System.Windows.Forms.TextBox
    Friend WithEvents sigyz_min_label As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents sigyz_min As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents sigxz_avg As System.Windows.Forms.TextBox
    Friend WithEvents sigxz_min_label As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents sigxz_min As System.Windows.Forms.TextBox
    Friend WithEvents sigzz_max_label As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents sigzz_max As System.Windows.Forms.TextBox
    Friend WithEvents sigzz_min_label As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents sigzz_min As System.Windows.Forms.TextBox
    Friend WithEvents Shape_List_Selection As System.Windows.Forms.ComboBox
    Friend WithEvents My_ As System.Windows.Forms.TextBox
    Friend WithEvents A_label As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Area As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
