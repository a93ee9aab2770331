<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Loads_Toolbox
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
        Me.Batch_LC_Button = New System.Windows.Forms.Button()
        Me.Single_LC_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Batch_LC_Button
        '
        Me.Batch_LC_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Batch_LC_Button.Location = New System.Drawing.Point(25, 62)
        Me.Batch_LC_Button.Name = "Batch_LC_Button"
        Me.Batch_LC_Button.Size = New System.Drawing.Size(130, 28)
        Me.Batch_LC_Button.TabIndex = 20
        Me.Batch_LC_Button.Text = "Multiple Loadcases"
        Me.Batch_LC_Button.UseVisualStyleBackColor = True
        '
        'Single_LC_Button
        '
        Me.Single_LC_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Single_LC_Button.Location = New System.Drawing.Point(25, 17)
        Me.Single_LC_Button.Name = "Single_LC_Button"
        Me.Single_LC_Button.Size = New System.Drawing.Size(130, 28)
        Me.Single_LC_Button.TabIndex = 19
        Me.Single_LC_Button.Text = "Single Loadcase"
        Me.Single_LC_Button.UseVisualStyleBackColor = True
        '
        'Loads_Toolbox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(176, 109)
        Me.Controls.Add(Me.Batch_LC_Button)
        Me.Controls.Add(Me.Single_LC_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Loads_Toolbox"
        Me.Text = "Loads Toolbox"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Batch_LC_Button As System.Windows.Forms.Button
    Friend WithEvents Single_LC_Button As System.Windows.Forms.Button
End Class
