<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Intro__Form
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Intro_Label = New System.Windows.Forms.Label
        Me.Start_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Intro_Label
        '
        Me.Intro_Label.Location = New System.Drawing.Point(12, 9)
        Me.Intro_Label.Name = "Intro_Label"
        Me.Intro_Label.Size = New System.Drawing.Size(320, 60)
        Me.Intro_Label.TabIndex = 0
        Me.Intro_Label.Text = "Cross-section properties and stresses." & vbCrLf & vbCrLf & _
            "Draw a section from the Shapes box, pick materials, apply loads and read the results."
        '
        'Start_Button
        '
        Me.Start_Button.Location = New System.Drawing.Point(257, 76)
        Me.Start_Button.Name = "Start_Button"
        Me.Start_Button.Size = New System.Drawing.Size(75, 23)
        Me.Start_Button.TabIndex = 1
        Me.Start_Button.Text = "Start"
        '
        'Intro__Form
        '
        Me.AcceptButton = Me.Start_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(345, 110)
        Me.Controls.Add(Me.Start_Button)
        Me.Controls.Add(Me.Intro_Label)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Intro__Form"
        Me.Text = "Welcome"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Intro_Label As System.Windows.Forms.Label
    Friend WithEvents Start_Button As System.Windows.Forms.Button
End Class
