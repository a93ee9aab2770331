<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Query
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
        Me.Query_Shape = New System.Windows.Forms.Button
        Me.Distance = New System.Windows.Forms.Button
        Me.Angle = New System.Windows.Forms.Button
        Me.Stress_Strain_Query = New System.Windows.Forms.Button
        Me.Shape_Loading_Query_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Query_Shape
        '
        Me.Query_Shape.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Query_Shape.Location = New System.Drawing.Point(29, 18)
        Me.Query_Shape.Name = "Query_Shape"
        Me.Query_Shape.Size = New System.Drawing.Size(127, 28)
        Me.Query_Shape.TabIndex = 16
        Me.Query_Shape.Text = "Shape Propz"
        Me.Query_Shape.UseVisualStyleBackColor = True
        '
        'Distance
        '
        Me.Distance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Distance.Location = New System.Drawing.Point(29, 61)
        Me.Distance.Name = "Distance"
        Me.Distance.Size = New System.Drawing.Size(127, 28)
        Me.Distance.TabIndex = 17
        Me.Distance.Text = "Distance (2 points)"
        Me.Distance.UseVisualStyleBackColor = True
        '
        'Angle
        '
        Me.Angle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Angle.Location = New System.Drawing.Point(29, 104)
        Me.Angle.Name = "Angle"
        Me.Angle.Size = New System.Drawing.Size(127, 28)
        Me.Angle.TabIndex = 18
        Me.Angle.Text = "Angle (3 points)"
        Me.Angle.UseVisualStyleBackColor = True
        '
        'Stress_Strain_Query
        '
        Me.Stress_Strain_Query.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stress_Strain_Query.Location = New System.Drawing.Point(29, 147)
        Me.Stress_Strain_Query.Name = "Stress_Strain_Query"
        Me.Stress_Strain_Query.Size = New System.Drawing.Size(127, 28)
        Me.Stress_Strain_Query.TabIndex = 19
        Me.Stress_Strain_Query.Text = "Point Stress/Strain"
        Me.Stress_Strain_Query.UseVisualStyleBackColor = True
        '
        'Shape_Loading_Query_Button
        '
        Me.Shape_Loading_Query_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Shape_Loading_Query_Button.Location = New System.Drawing.Point(29, 190)
        Me.Shape_Loading_Query_Button.Name = "Shape_Loading_Query_Button"
        Me.Shape_Loading_Query_Button.Size = New System.Drawing.Size(127, 28)
        Me.Shape_Loading_Query_Button.TabIndex = 20
        Me.Shape_Loading_Query_Button.Text = "Shape/Region Loading"
        Me.Shape_Loading_Query_Button.UseVisualStyleBackColor = True
        '
        'Query
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(185, 237)
        Me.Controls.Add(Me.Shape_Loading_Query_Button)
        Me.Controls.Add(Me.Stress_Strain_Query)
        Me.Controls.Add(Me.Angle)
        Me.Controls.Add(Me.Distance)
        Me.Controls.Add(Me.Query_Shape)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Query"
        Me.Text = "Query"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Query_Shape As System.Windows.Forms.Button
    Friend WithEvents Distance As System.Windows.Forms.Button
    Friend WithEvents Angle As System.Windows.Forms.Button
    Friend WithEvents Stress_Strain_Query As System.Windows.Forms.Button
    Friend WithEvents Shape_Loading_Query_Button As System.Windows.Forms.Button
End Class
