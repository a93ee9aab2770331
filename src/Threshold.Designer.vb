<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Threshold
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
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.threshold_type = New System.Windows.Forms.ComboBox
        Me.apply_threshold = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.remove_threshold = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lwr_thresh_sigzz = New System.Windows.Forms.ComboBox
        Me.upr_thresh_sigzz = New System.Windows.Forms.ComboBox
        Me.upr_thresh_sigxz = New System.Windows.Forms.ComboBox
        Me.lwr_thresh_sigxz = New System.Windows.Forms.ComboBox
        Me.upr_thresh_sigyz = New System.Windows.Forms.ComboBox
        Me.lwr_thresh_sigyz = New System.Windows.Forms.ComboBox
        Me.upr_thresh_epszz = New System.Windows.Forms.ComboBox
        Me.lwr_thresh_epszz = New System.Windows.Forms.ComboBox
        Me.threshold_ok = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(47, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(202, 16)
        Me.Label5.TabIndex = 67
        Me.Label5.Text = "Enter lower and upper thresholds:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 187)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(254, 15)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "Show values inside or outside of thresholds?"
        '
        'threshold_type
        '
        Me.threshold_type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.threshold_type.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.threshold_type.FormattingEnabled = True
        Me.threshold_type.Items.AddRange(New Object() {"inside", "outside"})
        Me.threshold_type.Location = New System.Drawing.Point(72, 215)
        Me.threshold_type.Name = "threshold_type"
        Me.threshold_type.Size = New System.Drawing.Size(134, 24)
        Me.threshold_type.TabIndex = 70
        '
        'apply_threshold
        '
        Me.apply_threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.apply_threshold.Location = New System.Drawing.Point(7, 254)
        Me.apply_threshold.Name = "apply_threshold"
        Me.apply_threshold.Size = New System.Drawing.Size(130, 28)
        Me.apply_threshold.TabIndex = 74
        Me.apply_threshold.Text = "APPLY THRESHOLDS"
        Me.apply_threshold.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(83, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 75
        Me.Label3.Text = "Lower"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(203, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 76
        Me.Label2.Text = "Upper"
        '
        'remove_threshold
        '
        Me.remove_threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.remove_threshold.Location = New System.Drawing.Point(147, 254)
        Me.remove_threshold.Name = "remove_threshold"
        Me.remove_threshold.Size = New System.Drawing.Size(130, 28)
        Me.remove_threshold.TabIndex = 77
        Me.remove_threshold.Text = "CLEAR THRESHOLDS"
        Me.remove_threshold.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 78
        Me.Label4.Text = "sig_zz"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 81
        Me.Label6.Text = "sig_xz"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 122)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 84
        Me.Label7.Text = "sig_yz"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 150)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 87
        Me.Label8.Text = "eps_zz"
        '
        'lwr_thresh_sigzz
        '
        Me.lwr_thresh_sigzz.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lwr_thresh_sigzz.FormattingEnabled = True
        Me.lwr_thresh_sigzz.Items.AddRange(New Object() {"None"})
        Me.lwr_thresh_sigzz.Location = New System.Drawing.Point(45, 61)
        Me.lwr_thresh_sigzz.Name = "lwr_thresh_sigzz"
        Me.lwr_thresh_sigzz.Size = New System.Drawing.Size(112, 23)
        Me.lwr_thresh_sigzz.TabIndex = 88
        '
        'upr_thresh_sigzz
        '
        Me.upr_thresh_sigzz.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.upr_thresh_sigzz.FormattingEnabled = True
        Me.upr_thresh_sigzz.Items.AddRange(New Object() {"None"})
        Me.upr_thresh_sigzz.Location = New System.Drawing.Point(165, 61)
        Me.upr_thresh_sigzz.Name = "upr_thresh_sigzz"
        Me.upr_thresh_sigzz.Size = New System.Drawing.Size(112, 23)
        Me.upr_thresh_sigzz.TabIndex = 89
        '
        'upr_thresh_sigxz
        '
        Me.upr_thresh_sigxz.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.upr_thresh_sigxz.FormattingEnabled = True
        Me.upr_thresh_sigxz.Items.AddRange(New Object() {"None"})
        Me.upr_thresh_sigxz.Location = New System.Drawing.Point(165, 89)
        Me.upr_thresh_sigxz.Name = "upr_thresh_sigxz"
        Me.upr_thresh_sigxz.Size = New System.Drawing.Size(112, 23)
        Me.upr_thresh_sigxz.TabIndex = 91
        '
        'lwr_thresh_sigxz
        '
        Me.lwr_thresh_sigxz.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lwr_thresh_sigxz.FormattingEnabled = True
        Me.lwr_thresh_sigxz.Items.AddRange(New Object() {"None"})
        Me.lwr_thresh_sigxz.Location = New System.Drawing.Point(45, 89)
        Me.lwr_thresh_sigxz.Name = "lwr_thresh_sigxz"
        Me.lwr_thresh_sigxz.Size = New System.Drawing.Size(112, 23)
        Me.lwr_thresh_sigxz.TabIndex = 90
        '
        'upr_thresh_sigyz
        '
        Me.upr_thresh_sigyz.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.upr_thresh_sigyz.FormattingEnabled = True
        Me.upr_thresh_sigyz.Items.AddRange(New Object() {"None"})
        Me.upr_thresh_sigyz.Location = New System.Drawing.Point(165, 117)
        Me.upr_thresh_sigyz.Name = "upr_thresh_sigyz"
        Me.upr_thresh_sigyz.Size = New System.Drawing.Size(112, 23)
        Me.upr_thresh_sigyz.TabIndex = 93
        '
        'lwr_thresh_sigyz
        '
        Me.lwr_thresh_sigyz.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lwr_thresh_sigyz.FormattingEnabled = True
        Me.lwr_thresh_sigyz.Items.AddRange(New Object() {"None"})
        Me.lwr_thresh_sigyz.Location = New System.Drawing.Point(45, 117)
        Me.lwr_thresh_sigyz.Name = "lwr_thresh_sigyz"
        Me.lwr_thresh_sigyz.Size = New System.Drawing.Size(112, 23)
        Me.lwr_thresh_sigyz.TabIndex = 92
        '
        'upr_thresh_epszz
        '
        Me.upr_thresh_epszz.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.upr_thresh_epszz.FormattingEnabled = True
        Me.upr_thresh_epszz.Items.AddRange(New Object() {"None"})
        Me.upr_thresh_epszz.Location = New System.Drawing.Point(165, 145)
        Me.upr_thresh_epszz.Name = "upr_thresh_epszz"
        Me.upr_thresh_epszz.Size = New System.Drawing.Size(112, 23)
        Me.upr_thresh_epszz.TabIndex = 95
        '
        'lwr_thresh_epszz
        '
        Me.lwr_thresh_epszz.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lwr_thresh_epszz.FormattingEnabled = True
        Me.lwr_thresh_epszz.Items.AddRange(New Object() {"None"})
        Me.lwr_thresh_epszz.Location = New System.Drawing.Point(45, 145)
        Me.lwr_thresh_epszz.Name = "lwr_thresh_epszz"
        Me.lwr_thresh_epszz.Size = New System.Drawing.Size(112, 23)
        Me.lwr_thresh_epszz.TabIndex = 94
        '
        'threshold_ok
        '
        Me.threshold_ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.threshold_ok.Location = New System.Drawing.Point(110, 294)
        Me.threshold_ok.Name = "threshold_ok"
        Me.threshold_ok.Size = New System.Drawing.Size(62, 32)
        Me.threshold_ok.TabIndex = 96
        Me.threshold_ok.Text = "OK"
        Me.threshold_ok.UseVisualStyleBackColor = True
        '
        'Threshold
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(282, 337)
        Me.Controls.Add(Me.threshold_ok)
        Me.Controls.Add(Me.upr_thresh_epszz)
        Me.Controls.Add(Me.lwr_thresh_epszz)
        Me.Controls.Add(Me.upr_thresh_sigyz)
        Me.Controls.Add(Me.lwr_thresh_sigyz)
        Me.Controls.Add(Me.upr_thresh_sigxz)
        Me.Controls.Add(Me.lwr_thresh_sigxz)
        Me.Controls.Add(Me.upr_thresh_sigzz)
        Me.Controls.Add(Me.lwr_thresh_sigzz)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.remove_threshold)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.apply_threshold)
        Me.Controls.Add(Me.threshold_type)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Threshold"
        Me.Text = "Stress/Strain Contour Threshold"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents threshold_type As System.Windows.Forms.ComboBox
    Friend WithEvents apply_threshold As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents remove_threshold As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lwr_thresh_sigzz As System.Windows.Forms.ComboBox
    Friend WithEvents upr_thresh_sigzz As System.Windows.Forms.ComboBox
    Friend WithEvents upr_thresh_sigxz As System.Windows.Forms.ComboBox
    Friend WithEvents lwr_thresh_sigxz As System.Windows.Forms.ComboBox
    Friend WithEvents upr_thresh_sigyz As System.Windows.Forms.ComboBox
    Friend WithEvents lwr_thresh_sigyz As System.Windows.Forms.ComboBox
    Friend WithEvents upr_thresh_epszz As System.Windows.Forms.ComboBox
    Friend WithEvents lwr_thresh_epszz As System.Windows.Forms.ComboBox
    Friend WithEvents threshold_ok As System.Windows.Forms.Button
End Class
