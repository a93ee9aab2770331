<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Shape_Propz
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
        Me.Shape_List = New System.Windows.Forms.ComboBox()
        Me.cancel = New System.Windows.Forms.Button()
        Me.Shape_Propz_units = New System.Windows.Forms.TableLayoutPanel()
        Me.Shape_Propz_Row_2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Shape_Propz_Row_1 = New System.Windows.Forms.TableLayoutPanel()
        Me.SuspendLayout()
        '
        'Shape_List
        '
        Me.Shape_List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Shape_List.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Shape_List.FormattingEnabled = True
        Me.Shape_List.ItemHeight = 16
        Me.Shape_List.Location = New System.Drawing.Point(13, 15)
        Me.Shape_List.Name = "Shape_List"
        Me.Shape_List.Size = New System.Drawing.Size(200, 24)
        Me.Shape_List.TabIndex = 51
        '
        'cancel
        '
        Me.cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancel.Location = New System.Drawing.Point(74, 459)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(76, 28)
        Me.cancel.TabIndex = 53
        Me.cancel.Text = "CANCEL"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'Shape_Propz_units
        '
        Me.Shape_Propz_units.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Shape_Propz_units.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.Shape_Propz_units.ColumnCount = 1
        Me.Shape_Propz_units.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Shape_Propz_units.Location = New System.Drawing.Point(139, 66)
        Me.Shape_Propz_units.Name = "Shape_Propz_units"
        Me.Shape_Propz_units.RowCount = 16
        Me.Shape_Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_units.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_units.Size = New System.Drawing.Size(74, 370)
        Me.Shape_Propz_units.TabIndex = 56
        '
        'Shape_Propz_Row_2
        '
        Me.Shape_Propz_Row_2.BackColor = System.Drawing.Color.White
        Me.Shape_Propz_Row_2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.Shape_Propz_Row_2.ColumnCount = 1
        Me.Shape_Propz_Row_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Shape_Propz_Row_2.Location = New System.Drawing.Point(69, 66)
        Me.Shape_Propz_Row_2.Name = "Shape_Propz_Row_2"
        Me.Shape_Propz_Row_2.RowCount = 16
        Me.Shape_Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_2.Size = New System.Drawing.Size(74, 370)
        Me.Shape_Propz_Row_2.TabIndex = 55
        '
        'Shape_Propz_Row_1
        '
        Me.Shape_Propz_Row_1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Shape_Propz_Row_1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.Shape_Propz_Row_1.ColumnCount = 1
        Me.Shape_Propz_Row_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Shape_Propz_Row_1.Location = New System.Drawing.Point(13, 66)
        Me.Shape_Propz_Row_1.Name = "Shape_Propz_Row_1"
        Me.Shape_Propz_Row_1.RowCount = 16
        Me.Shape_Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Shape_Propz_Row_1.Size = New System.Drawing.Size(62, 370)
        Me.Shape_Propz_Row_1.TabIndex = 54
        '
        'Shape_Propz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(223, 503)
        Me.Controls.Add(Me.Shape_Propz_units)
        Me.Controls.Add(Me.Shape_Propz_Row_2)
        Me.Controls.Add(Me.Shape_Propz_Row_1)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.Shape_List)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Shape_Propz"
        Me.Text = "Shape Properties"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Shape_List As System.Windows.Forms.ComboBox
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents Shape_Propz_units As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Shape_Propz_Row_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Shape_Propz_Row_1 As System.Windows.Forms.TableLayoutPanel
End Class
