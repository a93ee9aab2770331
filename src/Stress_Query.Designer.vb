<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Stress_Query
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
        Me.str_query_lbl2 = New System.Windows.Forms.Label
        Me.str_query_lbl1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cancel = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.str_query_lbl3 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.query_sigzz = New System.Windows.Forms.TextBox
        Me.str_query_lbl4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.query_sigxz = New System.Windows.Forms.TextBox
        Me.str_query_lbl5 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.query_sigyz = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.query_epszz = New System.Windows.Forms.TextBox
        Me.query_calculate = New System.Windows.Forms.Button
        Me.query_y = New System.Windows.Forms.TextBox
        Me.query_x = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'str_query_lbl2
        '
        Me.str_query_lbl2.AutoSize = True
        Me.str_query_lbl2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.str_query_lbl2.Location = New System.Drawing.Point(171, 87)
        Me.str_query_lbl2.Name = "str_query_lbl2"
        Me.str_query_lbl2.Size = New System.Drawing.Size(23, 14)
        Me.str_query_lbl2.TabIndex = 72
        Me.str_query_lbl2.Text = "mm"
        '
        'str_query_lbl1
        '
        Me.str_query_lbl1.AutoSize = True
        Me.str_query_lbl1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.str_query_lbl1.Location = New System.Drawing.Point(171, 60)
        Me.str_query_lbl1.Name = "str_query_lbl1"
        Me.str_query_lbl1.Size = New System.Drawing.Size(23, 14)
        Me.str_query_lbl1.TabIndex = 71
        Me.str_query_lbl1.Text = "mm"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(53, 86)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 17)
        Me.Label9.TabIndex = 70
        Me.Label9.Text = "y"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(52, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 17)
        Me.Label8.TabIndex = 69
        Me.Label8.Text = "x"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(230, 16)
        Me.Label6.TabIndex = 73
        Me.Label6.Text = "Enter point for stress/strain extraction:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cancel
        '
        Me.cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancel.Location = New System.Drawing.Point(80, 305)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(76, 28)
        Me.cancel.TabIndex = 74
        Me.cancel.Text = "CANCEL"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(224, 20)
        Me.Label2.TabIndex = 75
        Me.Label2.Text = "-------------------------------------------"
        '
        'str_query_lbl3
        '
        Me.str_query_lbl3.AutoSize = True
        Me.str_query_lbl3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.str_query_lbl3.Location = New System.Drawing.Point(171, 186)
        Me.str_query_lbl3.Name = "str_query_lbl3"
        Me.str_query_lbl3.Size = New System.Drawing.Size(27, 14)
        Me.str_query_lbl3.TabIndex = 78
        Me.str_query_lbl3.Text = "MPa"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 185)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 17)
        Me.Label3.TabIndex = 77
        Me.Label3.Text = "sig zz"
        '
        'query_sigzz
        '
        Me.query_sigzz.Enabled = False
        Me.query_sigzz.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.query_sigzz.Location = New System.Drawing.Point(68, 182)
        Me.query_sigzz.Name = "query_sigzz"
        Me.query_sigzz.Size = New System.Drawing.Size(100, 22)
        Me.query_sigzz.TabIndex = 76
        '
        'str_query_lbl4
        '
        Me.str_query_lbl4.AutoSize = True
        Me.str_query_lbl4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.str_query_lbl4.Location = New System.Drawing.Point(171, 214)
        Me.str_query_lbl4.Name = "str_query_lbl4"
        Me.str_query_lbl4.Size = New System.Drawing.Size(27, 14)
        Me.str_query_lbl4.TabIndex = 81
        Me.str_query_lbl4.Text = "MPa"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 213)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 17)
        Me.Label5.TabIndex = 80
        Me.Label5.Text = "sig xz"
        '
        'query_sigxz
        '
        Me.query_sigxz.Enabled = False
        Me.query_sigxz.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.query_sigxz.Location = New System.Drawing.Point(68, 210)
        Me.query_sigxz.Name = "query_sigxz"
        Me.query_sigxz.Size = New System.Drawing.Size(100, 22)
        Me.query_sigxz.TabIndex = 79
        '
        'str_query_lbl5
        '
        Me.str_query_lbl5.AutoSize = True
        Me.str_query_lbl5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.str_query_lbl5.Location = New System.Drawing.Point(171, 242)
        Me.str_query_lbl5.Name = "str_query_lbl5"
        Me.str_query_lbl5.Size = New System.Drawing.Size(27, 14)
        Me.str_query_lbl5.TabIndex = 84
        Me.str_query_lbl5.Text = "MPa"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(20, 241)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 17)
        Me.Label10.TabIndex = 83
        Me.Label10.Text = "sig yz"
        '
        'query_sigyz
        '
        Me.query_sigyz.Enabled = False
        Me.query_sigyz.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.query_sigyz.Location = New System.Drawing.Point(68, 238)
        Me.query_sigyz.Name = "query_sigyz"
        Me.query_sigyz.Size = New System.Drawing.Size(100, 22)
        Me.query_sigyz.TabIndex = 82
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(171, 270)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 14)
        Me.Label11.TabIndex = 87
        Me.Label11.Text = "microstrain"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(14, 269)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 17)
        Me.Label12.TabIndex = 86
        Me.Label12.Text = "eps zz"
        '
        'query_epszz
        '
        Me.query_epszz.Enabled = False
        Me.query_epszz.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.query_epszz.Location = New System.Drawing.Point(68, 266)
        Me.query_epszz.Name = "query_epszz"
        Me.query_epszz.Size = New System.Drawing.Size(100, 22)
        Me.query_epszz.TabIndex = 85
        '
        'query_calculate
        '
        Me.query_calculate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.query_calculate.Location = New System.Drawing.Point(73, 119)
        Me.query_calculate.Name = "query_calculate"
        Me.query_calculate.Size = New System.Drawing.Size(88, 28)
        Me.query_calculate.TabIndex = 88
        Me.query_calculate.Text = "CALCULATE"
        Me.query_calculate.UseVisualStyleBackColor = True
        '
        'query_y
        '
        Me.query_y.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.query_y.Location = New System.Drawing.Point(70, 83)
        Me.query_y.Name = "query_y"
        Me.query_y.Size = New System.Drawing.Size(100, 22)
        Me.query_y.TabIndex = 90
        '
        'query_x
        '
        Me.query_x.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.query_x.Location = New System.Drawing.Point(70, 55)
        Me.query_x.Name = "query_x"
        Me.query_x.Size = New System.Drawing.Size(100, 22)
        Me.query_x.TabIndex = 89
        '
        'Stress_Query
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(240, 355)
        Me.Controls.Add(Me.query_y)
        Me.Controls.Add(Me.query_x)
        Me.Controls.Add(Me.query_calculate)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.query_epszz)
        Me.Controls.Add(Me.str_query_lbl5)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.query_sigyz)
        Me.Controls.Add(Me.str_query_lbl4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.query_sigxz)
        Me.Controls.Add(Me.str_query_lbl3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.query_sigzz)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.str_query_lbl2)
        Me.Controls.Add(Me.str_query_lbl1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Stress_Query"
        Me.Text = "Stress / Strain Query"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents str_query_lbl2 As System.Windows.Forms.Label
    Friend WithEvents str_query_lbl1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents str_query_lbl3 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents query_sigzz As System.Windows.Forms.TextBox
    Friend WithEvents str_query_lbl4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents query_sigxz As System.Windows.Forms.TextBox
    Friend WithEvents str_query_lbl5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents query_sigyz As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents query_epszz As System.Windows.Forms.TextBox
    Friend WithEvents query_calculate As System.Windows.Forms.Button
    Friend WithEvents query_y As System.Windows.Forms.TextBox
    Friend WithEvents query_x As System.Windows.Forms.TextBox
End Class
