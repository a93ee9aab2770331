<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Centroid_Toggles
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
        Me.Shape_Centroid_Toggle = New System.Windows.Forms.Button()
        Me.Section_Centroid_Toggle = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Shape_Centroid_Toggle
        '
        Me.Shape_Centroid_Toggle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Shape_Centroid_Toggle.Location = New System.Drawing.Point(12, 61)
        Me.Shape_Centroid_Toggle.Name = "Shape_Centroid_Toggle"
        Me.Shape_Centroid_Toggle.Size = New System.Drawing.Size(158, 28)
        Me.Shape_Centroid_Toggle.TabIndex = 18
        Me.Shape_Centroid_Toggle.Text = "Show/Hide Shape Centroids"
        Me.Shape_Centroid_Toggle.UseVisualStyleBackColor = True
        '
        'Section_Centroid_Toggle
        '
        Me.Section_Centroid_Toggle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Section_Centroid_Toggle.Location = New System.Drawing.Point(12, 17)
        Me.Section_Centroid_Toggle.Name = "Section_Centroid_Toggle"
        Me.Section_Centroid_Toggle.Size = New System.Drawing.Size(158, 28)
        Me.Section_Centroid_Toggle.TabIndex = 17
        Me.Section_Centroid_Toggle.Text = "Show/Hide Section Centroid"
        Me.Section_Centroid_Toggle.UseVisualStyleBackColor = True
        '
        'Centroid_Toggles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(181, 111)
        Me.Controls.Add(Me.Shape_Centroid_Toggle)
        Me.Controls.Add(Me.Section_Centroid_Toggle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Centroid_Toggles"
        Me.Text = "Centroid Toggles"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Shape_Centroid_Toggle As System.Windows.Forms.Button
    Friend WithEvents Section_Centroid_Toggle As System.Windows.Forms.Button
End Class
