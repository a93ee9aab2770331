' Holds the control fields and lifetime code for a Windows Forms window whose buttons and groups
' cover queries, contours, stress and twist units, and chart panning and zooming. The constructor
' runs InitializeComponent, and until then every WithEvents field below is Nothing. Dispose
' releases the components container before the base form is torn down.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MAD_Propz
    Inherits System.Windows.Forms.Form

#Region "Properties and Variables"
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this partial class bind to these controls, and assigning
    ''' a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Shape_Propz_Button As System.Windows.Forms.Button
    Friend WithEvents Queries As System.Windows.Forms.GroupBox
    Friend WithEvents Stress_Strain_Button As System.Windows.Forms.Button
    Friend WithEvents Region_Analysis_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents clear_contours As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents stress_units As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents stress_row3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents stress_row2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents stress_row1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents twist_units As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents twist_row2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents twist_row1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cover_panel As System.Windows.Forms.Panel
    Friend WithEvents Chart_Control_Group As System.Windows.Forms.GroupBox
    Friend WithEvents chart_pan_up As System.Windows.Forms.Button
    Friend WithEvents chart_reset As System.Windows.Forms.Button
    Friend WithEvents chart_center As System.Windows.Forms.Button
    Friend WithEvents chart_zoom_out As System.Windows.Forms.Button
    Friend WithEvents chart_zoom_in As System.Windows.Forms.Button
    Friend WithEvents chart_pan_right As System.Windows.Forms.Button
    Friend WithEvents chart_pan_left As System.Windows.Forms.Button
    Friend WithEvents chart_pan_down As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

#End Region

    ''' <summary>
    ''' InitializeComponent runs first so the control fields are set before any handler or caller
    ''' reads them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed if disposing the container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose (disposing True), and the
            ' check skips it when it is Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
