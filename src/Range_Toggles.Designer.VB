<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Range_Toggles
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
        Me.Show_Hide_Rang = New System.Windows.Forms.Button
        Me.Invert_Red_Blu = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Show_Hide_Rang
        '
        Me.Show_Hide_Rang.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Show_Hide_Rang.Location = New System.Drawing.Point(26, 12)
        Me.Show_Hide_Rang.Name = "Show_Hide_Rang"
        Me.Show_Hide_Rang.Size = New System.Drawing.Size(133, 28)
        Me.Show_Hide_Rang.TabIndex = 15
        Me.Show_Hide_Rang.Text = "Show/Hide Range"
        Me.Show_Hide_Rang.UseVisualStyleBackColor = True
        '
        'Invert_Red_Blu
        '
        Me.Invert_Red_Blu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Invert_Red_Blu.Location = New System.Drawing.Point(25, 57)
        Me.Invert_Red_Blu.Name = "Invert_Red_Blu"
        Me.Invert_Red_Blu.Size = New System.Drawing.Size(134, 28)
        Me.Invert_Red_Blu.TabIndex = 16
        Me.Invert_Red_Blu.Text = "Invert Red/Blue"
        Me.Invert_Red_Blu.UseVisualStyleBackColor = True
        '
        'Range_Toggles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(181, 98)
        Me.Controls.Add(Me.Invert_Red_Blu)
        Me.Controls.Add(Me.Show_Hide_Rang)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Range_Toggles"
        Me.Text = "Range Toggles"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Section As System.Windows.Forms.Button
    Friend WithEvents Invert_Red_Blue As System.Windows.Forms.Button
    Friend WithEvents Show_Hide_Rang As System.Windows.Forms.Button
    Friend WithEvents Invert_Red_Blu As System.Windows.Forms.Button
End Class
