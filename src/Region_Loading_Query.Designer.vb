<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Region_Loading_Query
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
        Me.Vx_label = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Vx = New System.Windows.Forms.TextBox()
        Me.Vy_label = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Vy = New System.Windows.Forms.TextBox()
        Me.Pz_label = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Pz = New System.Windows.Forms.TextBox()
        Me.Pick_Region_Points_Button = New System.Windows.Forms.Button()
        Me.cancel = New System.Windows.Forms.Button()
        Me.sigxz_max_label = New System.Windows.Forms.Label()
        Me.sigyz_max_label = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.sigyz_max = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.sigxz_max = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.epszz_avg = New System.Windows.Forms.TextBox()
        Me.sigzz_avg_label = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.sigzz_avg = New System.Windows.Forms.TextBox()
        Me.sigxz_avg_label = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.epszz_max = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.epszz_min = New System.Windows.Forms.TextBox()
        Me.sigyz_avg_label = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.sigyz_avg = New System.Windows.Forms.TextBox()
        Me.sigyz_min_label = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.sigyz_min = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.sigxz_avg = New System.Windows.Forms.TextBox()
        Me.sigxz_min_label = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.sigxz_min = New System.Windows.Forms.TextBox()
        Me.sigzz_max_label = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.sigzz_max = New System.Windows.Forms.TextBox()
        Me.sigzz_min_label = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.sigzz_min = New System.Windows.Forms.TextBox()
        Me.A_label = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Area = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Vx_label
        '
        Me.Vx_label.AutoSize = True
        Me.Vx_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vx_label.Location = New System.Drawing.Point(311, 152)
        Me.Vx_label.Name = "Vx_label"
        Me.Vx_label.Size = New System.Drawing.Size(14, 14)
        Me.Vx_label.TabIndex = 204
        Me.Vx_label.Text = "N"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(182, 151)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(24, 17)
        Me.Label25.TabIndex = 203
        Me.Label25.Text = "Vx"
        '
        'Vx
        '
        Me.Vx.Enabled = False
        Me.Vx.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vx.Location = New System.Drawing.Point(208, 148)
        Me.Vx.Name = "Vx"
        Me.Vx.Size = New System.Drawing.Size(100, 22)
        Me.Vx.TabIndex = 202
        '
        'Vy_label
        '
        Me.Vy_label.AutoSize = True
        Me.Vy_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vy_label.Location = New System.Drawing.Point(311, 178)
        Me.Vy_label.Name = "Vy_label"
        Me.Vy_label.Size = New System.Drawing.Size(14, 14)
        Me.Vy_label.TabIndex = 201
        Me.Vy_label.Text = "N"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(180, 177)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(23, 17)
        Me.Label31.TabIndex = 200
        Me.Label31.Text = "Vy"
        '
        'Vy
        '
        Me.Vy.Enabled = False
        Me.Vy.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vy.Location = New System.Drawing.Point(208, 174)
        Me.Vy.Name = "Vy"
        Me.Vy.Size = New System.Drawing.Size(100, 22)
        Me.Vy.TabIndex = 199
        '
        'Pz_label
        '
        Me.Pz_label.AutoSize = True
        Me.Pz_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pz_label.Location = New System.Drawing.Point(311, 124)
        Me.Pz_label.Name = "Pz_label"
        Me.Pz_label.Size = New System.Drawing.Size(14, 14)
        Me.Pz_label.TabIndex = 198
        Me.Pz_label.Text = "N"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(179, 123)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(26, 17)
        Me.Label33.TabIndex = 197
        Me.Label33.Text = "Pz"
        '
        'Pz
        '
        Me.Pz.Enabled = False
        Me.Pz.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pz.Location = New System.Drawing.Point(208, 120)
        Me.Pz.Name = "Pz"
        Me.Pz.Size = New System.Drawing.Size(100, 22)
        Me.Pz.TabIndex = 196
        '
        'Pick_Region_Points_Button
        '
        Me.Pick_Region_Points_Button.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pick_Region_Points_Button.Location = New System.Drawing.Point(133, 12)
        Me.Pick_Region_Points_Button.Name = "Pick_Region_Points_Button"
        Me.Pick_Region_Points_Button.Size = New System.Drawing.Size(261, 51)
        Me.Pick_Region_Points_Button.TabIndex = 205
        Me.Pick_Region_Points_Button.Text = "Pick Points Defining Region " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(double-click on last point d" & _
            "efining region)"
        Me.Pick_Region_Points_Button.UseVisualStyleBackColor = True
        '
        'cancel
        '
        Me.cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancel.Location = New System.Drawing.Point(227, 426)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(76, 28)
        Me.cancel.TabIndex = 242
        Me.cancel.Text = "CANCEL"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'sigxz_max_label
        '
        Me.sigxz_max_label.AutoSize = True
        Me.sigxz_max_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigxz_max_label.Location = New System.Drawing.Point(205, 379)
        Me.sigxz_max_label.Name = "sigxz_max_label"
        Me.sigxz_max_label.Size = New System.Drawing.Size(27, 14)
        Me.sigxz_max_label.TabIndex = 241
        Me.sigxz_max_label.Text = "MPa"
        '
        'sigyz_max_label
        '
        Me.sigyz_max_label.AutoSize = True
        Me.sigyz_max_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigyz_max_label.Location = New System.Drawing.Point(452, 379)
        Me.sigyz_max_label.Name = "sigyz_max_label"
        Me.sigyz_max_label.Size = New System.Drawing.Size(27, 14)
        Me.sigyz_max_label.TabIndex = 240
        Me.sigyz_max_label.Text = "MPa"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(267, 378)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(78, 17)
        Me.Label20.TabIndex = 239
        Me.Label20.Text = "sig yz max"
        '
        'sigyz_max
        '
        Me.sigyz_max.Enabled = False
        Me.sigyz_max.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigyz_max.Location = New System.Drawing.Point(349, 375)
        Me.sigyz_max.Name = "sigyz_max"
        Me.sigyz_max.Size = New System.Drawing.Size(100, 22)
        Me.sigyz_max.TabIndex = 238
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(21, 378)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 17)
        Me.Label21.TabIndex = 237
        Me.Label21.Text = "sig xz max"
        '
        'sigxz_max
        '
        Me.sigxz_max.Enabled = False
        Me.sigxz_max.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigxz_max.Location = New System.Drawing.Point(102, 375)
        Me.sigxz_max.Name = "sigxz_max"
        Me.sigxz_max.Size = New System.Drawing.Size(100, 22)
        Me.sigxz_max.TabIndex = 236
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(452, 249)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 14)
        Me.Label16.TabIndex = 235
        Me.Label16.Text = "microstrain"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(266, 248)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(79, 17)
        Me.Label17.TabIndex = 234
        Me.Label17.Text = "eps zz avg"
        '
        'epszz_avg
        '
        Me.epszz_avg.Enabled = False
        Me.epszz_avg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.epszz_avg.Location = New System.Drawing.Point(348, 245)
        Me.epszz_avg.Name = "epszz_avg"
        Me.epszz_avg.Size = New System.Drawing.Size(100, 22)
        Me.epszz_avg.TabIndex = 233
        '
        'sigzz_avg_label
        '
        Me.sigzz_avg_label.AutoSize = True
        Me.sigzz_avg_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigzz_avg_label.Location = New System.Drawing.Point(205, 249)
        Me.sigzz_avg_label.Name = "sigzz_avg_label"
        Me.sigzz_avg_label.Size = New System.Drawing.Size(27, 14)
        Me.sigzz_avg_label.TabIndex = 232
        Me.sigzz_avg_label.Text = "MPa"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(25, 248)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 17)
        Me.Label15.TabIndex = 231
        Me.Label15.Text = "sig zz avg"
        '
        'sigzz_avg
        '
        Me.sigzz_avg.Enabled = False
        Me.sigzz_avg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigzz_avg.Location = New System.Drawing.Point(102, 245)
        Me.sigzz_avg.Name = "sigzz_avg"
        Me.sigzz_avg.Size = New System.Drawing.Size(100, 22)
        Me.sigzz_avg.TabIndex = 230
        '
        'sigxz_avg_label
        '
        Me.sigxz_avg_label.AutoSize = True
        Me.sigxz_avg_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigxz_avg_label.Location = New System.Drawing.Point(205, 351)
        Me.sigxz_avg_label.Name = "sigxz_avg_label"
        Me.sigxz_avg_label.Size = New System.Drawing.Size(27, 14)
        Me.sigxz_avg_label.TabIndex = 229
        Me.sigxz_avg_label.Text = "MPa"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(452, 275)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 14)
        Me.Label9.TabIndex = 228
        Me.Label9.Text = "microstrain"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(261, 274)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 17)
        Me.Label13.TabIndex = 227
        Me.Label13.Text = "eps zz max"
        '
        'epszz_max
        '
        Me.epszz_max.Enabled = False
        Me.epszz_max.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.epszz_max.Location = New System.Drawing.Point(349, 271)
        Me.epszz_max.Name = "epszz_max"
        Me.epszz_max.Size = New System.Drawing.Size(100, 22)
        Me.epszz_max.TabIndex = 226
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(452, 221)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 14)
        Me.Label1.TabIndex = 225
        Me.Label1.Text = "microstrain"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(265, 220)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 17)
        Me.Label2.TabIndex = 224
        Me.Label2.Text = "eps zz min"
        '
        'epszz_min
        '
        Me.epszz_min.Enabled = False
        Me.epszz_min.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.epszz_min.Location = New System.Drawing.Point(348, 217)
        Me.epszz_min.Name = "epszz_min"
        Me.epszz_min.Size = New System.Drawing.Size(100, 22)
        Me.epszz_min.TabIndex = 223
        '
        'sigyz_avg_label
        '
        Me.sigyz_avg_label.AutoSize = True
        Me.sigyz_avg_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigyz_avg_label.Location = New System.Drawing.Point(452, 351)
        Me.sigyz_avg_label.Name = "sigyz_avg_label"
        Me.sigyz_avg_label.Size = New System.Drawing.Size(27, 14)
        Me.sigyz_avg_label.TabIndex = 222
        Me.sigyz_avg_label.Text = "MPa"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(272, 350)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 17)
        Me.Label6.TabIndex = 221
        Me.Label6.Text = "sig yz avg"
        '
        'sigyz_avg
        '
        Me.sigyz_avg.Enabled = False
        Me.sigyz_avg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigyz_avg.Location = New System.Drawing.Point(349, 347)
        Me.sigyz_avg.Name = "sigyz_avg"
        Me.sigyz_avg.Size = New System.Drawing.Size(100, 22)
        Me.sigyz_avg.TabIndex = 220
        '
        'sigyz_min_label
        '
        Me.sigyz_min_label.AutoSize = True
        Me.sigyz_min_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigyz_min_label.Location = New System.Drawing.Point(452, 323)
        Me.sigyz_min_label.Name = "sigyz_min_label"
        Me.sigyz_min_label.Size = New System.Drawing.Size(27, 14)
        Me.sigyz_min_label.TabIndex = 219
        Me.sigyz_min_label.Text = "MPa"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(271, 322)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 17)
        Me.Label8.TabIndex = 218
        Me.Label8.Text = "sig yz min"
        '
        'sigyz_min
        '
        Me.sigyz_min.Enabled = False
        Me.sigyz_min.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigyz_min.Location = New System.Drawing.Point(349, 319)
        Me.sigyz_min.Name = "sigyz_min"
        Me.sigyz_min.Size = New System.Drawing.Size(100, 22)
        Me.sigyz_min.TabIndex = 217
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(26, 350)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 17)
        Me.Label12.TabIndex = 216
        Me.Label12.Text = "sig xz avg"
        '
        'sigxz_avg
        '
        Me.sigxz_avg.Enabled = False
        Me.sigxz_avg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigxz_avg.Location = New System.Drawing.Point(102, 347)
        Me.sigxz_avg.Name = "sigxz_avg"
        Me.sigxz_avg.Size = New System.Drawing.Size(100, 22)
        Me.sigxz_avg.TabIndex = 215
        '
        'sigxz_min_label
        '
        Me.sigxz_min_label.AutoSize = True
        Me.sigxz_min_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigxz_min_label.Location = New System.Drawing.Point(205, 323)
        Me.sigxz_min_label.Name = "sigxz_min_label"
        Me.sigxz_min_label.Size = New System.Drawing.Size(27, 14)
        Me.sigxz_min_label.TabIndex = 214
        Me.sigxz_min_label.Text = "MPa"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(25, 322)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 17)
        Me.Label10.TabIndex = 213
        Me.Label10.Text = "sig xz min"
        '
        'sigxz_min
        '
        Me.sigxz_min.Enabled = False
        Me.sigxz_min.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigxz_min.Location = New System.Drawing.Point(102, 319)
        Me.sigxz_min.Name = "sigxz_min"
        Me.sigxz_min.Size = New System.Drawing.Size(100, 22)
        Me.sigxz_min.TabIndex = 212
        '
        'sigzz_max_label
        '
        Me.sigzz_max_label.AutoSize = True
        Me.sigzz_max_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigzz_max_label.Location = New System.Drawing.Point(205, 275)
        Me.sigzz_max_label.Name = "sigzz_max_label"
        Me.sigzz_max_label.Size = New System.Drawing.Size(27, 14)
        Me.sigzz_max_label.TabIndex = 211
        Me.sigzz_max_label.Text = "MPa"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 274)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 17)
        Me.Label5.TabIndex = 210
        Me.Label5.Text = "sig zz max"
        '
        'sigzz_max
        '
        Me.sigzz_max.Enabled = False
        Me.sigzz_max.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigzz_max.Location = New System.Drawing.Point(102, 271)
        Me.sigzz_max.Name = "sigzz_max"
        Me.sigzz_max.Size = New System.Drawing.Size(100, 22)
        Me.sigzz_max.TabIndex = 209
        '
        'sigzz_min_label
        '
        Me.sigzz_min_label.AutoSize = True
        Me.sigzz_min_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigzz_min_label.Location = New System.Drawing.Point(205, 221)
        Me.sigzz_min_label.Name = "sigzz_min_label"
        Me.sigzz_min_label.Size = New System.Drawing.Size(27, 14)
        Me.sigzz_min_label.TabIndex = 208
        Me.sigzz_min_label.Text = "MPa"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 220)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 17)
        Me.Label3.TabIndex = 207
        Me.Label3.Text = "sig zz min"
        '
        'sigzz_min
        '
        Me.sigzz_min.Enabled = False
        Me.sigzz_min.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sigzz_min.Location = New System.Drawing.Point(102, 217)
        Me.sigzz_min.Name = "sigzz_min"
        Me.sigzz_min.Size = New System.Drawing.Size(100, 22)
        Me.sigzz_min.TabIndex = 206
        '
        'A_label
        '
        Me.A_label.AutoSize = True
        Me.A_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.A_label.Location = New System.Drawing.Point(311, 82)
        Me.A_label.Name = "A_label"
        Me.A_label.Size = New System.Drawing.Size(34, 14)
        Me.A_label.TabIndex = 245
        Me.A_label.Text = "mm^2"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(119, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 17)
        Me.Label7.TabIndex = 244
        Me.Label7.Text = "Region Area"
        '
        'Area
        '
        Me.Area.Enabled = False
        Me.Area.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Area.Location = New System.Drawing.Point(208, 78)
        Me.Area.Name = "Area"
        Me.Area.Size = New System.Drawing.Size(100, 22)
        Me.Area.TabIndex = 243
        '
        'Region_Loading_Query
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 481)
        Me.Controls.Add(Me.A_label)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Area)
        Me.Controls.Add(Me.cancel)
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
        Me.Controls.Add(Me.Pick_Region_Points_Button)
        Me.Controls.Add(Me.Vx_label)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Vx)
        Me.Controls.Add(Me.Vy_label)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Vy)
        Me.Controls.Add(Me.Pz_label)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Pz)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Region_Loading_Query"
        Me.Text = "Loads / Stress / Strain of User-Defined Region"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Vx_label As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Vx As System.Windows.Forms.TextBox
    Friend WithEvents Vy_label As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Vy As System.Windows.Forms.TextBox
    Friend WithEvents Pz_label As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Pz As System.Windows.Forms.TextBox
    Friend WithEvents Pick_Region_Points_Button As System.Windows.Forms.Button
    Friend WithEvents cancel As System.Windows.Forms.Button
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
    Friend WithEvents A_label As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Area As System.Windows.Forms.TextBox
End Class
