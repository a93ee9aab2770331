' Holds the program's shared state as public module members, which any code in the project can
' read or change by name without qualifying the module. Shape data sits in parallel fixed-size
' tables, each indexed by a shape slot. Display toggles and pending-pick flags sit alongside.
' Contour, batch and envelope results are kept in arrays whose bounds are capacity limits. There
' are no methods, so values last for the application's lifetime and change only by direct
' assignment.
#Region "Imports"

Imports System
Imports System.Math
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D

#End Region

Module Global_Variables

#Region "Shape Variables"

    ''' <summary>
    ''' The shape tables below are declared with an upper bound of 100, so they hold 101 slots
    ''' (indices 0 through 100), and this count must not go past that.
    ''' </summary>
    Public num_shapes As Int32

    ''' <summary>
    ''' The zero that counts and indices are compared with or reset to.
    ''' </summary>
    Public Const nul As Integer = 0

    Public shape_names(100) As String
    Public shape_colors(100) As String
    Public shape_types(100) As String
    ''' <summary>
    ''' The first index is a shape slot (0–100) and the second runs 0–20, which gives 21 numeric
    ''' values per shape in both this table and sect_props.
    ''' </summary>
    Public shape_form_data(100, 20) As Double
    Public sect_props(100, 20) As Double
    Public sect_stress_points(100) As Double
    ''' <summary>
    ''' A bound of 6 gives seven entries (indices 0–6), the same width as one row of batch_loads, so
    ''' a single batch case fits one load set.
    ''' </summary>
    Public sect_loads(6) As Double
    Public sect_stress(8) As Double

    Public shape_min_x(100) As Double
    Public shape_max_x(100) As Double

    ''' <summary>
    ''' These start at opposite extremes, so a running minimum or maximum taken against them is
    ''' replaced by the first real coordinate.
    ''' </summary>
    Public xmin As Double = 1e15
    Public xmax As Double = -1e15
    Public ymin As Double = 1e15
    Public ymax As Double = -1e15

#End Region

#Region "Collections/objects"

#End Region

#Region "Inputs"

    Public centroid_toggle As Boolean = False
    Public shape_centroids_toggle As Boolean = False
    Public principal_toggle As Boolean = False
    Public names_toggle As Boolean = False
    Public coord_sys_toggle As Boolean = True
    Public units_toggle As String = "metric"

#End Region

#Region "Selections"

    ''' <summary>
    ''' Each flag marks a pending pick mode, and nothing in this module stops more than one from
    ''' being true at once.
    ''' </summary>
    Public waiting_for_load_app_points As Boolean = False
    Public waiting_for_first_distance_point As Boolean = False
    Public waiting_for_second_distance_point As Boolean = False
    Public waiting_for_shape_selection As Boolean = False
    Public waiting_for_first_angle_point As Boolean = False
    Public waiting_for_second_angle_point As Boolean = False
    Public waiting_for_third_angle_point As Boolean = False
    Public waiting_for_shape_x_y_point As Boolean = False
    Public waiting_for_region_points As Boolean = False

    Public point_index, batch_point_index As Int32
    Public rightmenu_shape_name As String

    ''' <summary>
    ''' The three index, series and color variables form slots 1, 2 and 3, one set per picked point.
    ''' </summary>
    Public picked_point_index_1, _
           picked_point_index_2, _
           picked_point_index_3 As Int32
    Public picked_point_series_1, _
           picked_point_series_2, _
           picked_point_series_3 As String
    Public picked_point_color_1, _
           picked_point_color_2, _
           picked_point_color_3 As Color

    Public angle_x1, angle_x2, angle_x3, angle_y1, angle_y2, angle_y3 As Double
    Public shape_for_editing, intersected_shape As String
    Public dist_x1, dist_y1 As Double

#End Region

#Region "Objects"

    Public num_materials, num_composites As Int32
    Public mat_switch As String

#End Region

#Region "Analysis"

    ''' <summary>
    ''' Each array has bound 40005, so 40,006 entries. Entries with the same index describe one
    ''' sample: its value and its x and y coordinates.
    ''' </summary>
    Public sigzz(40005) As Double, epszz(40005) As Double
    Public sigzz_xcoord(40005) As Double, sigzz_ycoord(40005) As Double
    Public epszz_xcoord(40005) As Double, epszz_ycoord(40005) As Double
    Public sigzz_min_index As Int32, epszz_min_index As Int32
    Public sigzz_max_index As Int32, epszz_max_index As Int32
    Public sigzz_min As Double, epszz_min As Double
    Public sigzz_max As Double, epszz_max As Double
    Public stress_point_shape(40005) As Int32
    Public fill_xcoord(40005) As Double, fill_ycoord(40005) As Double
    Public res_x As Double = 165.0, res_y As Double = 165.0
    Public sigzz_colors(40005) As String, sigzz_toggle As Boolean = False
    Public sigzz_colors_alt(40005) As String
    Public epszz_colors(40005) As String, epszz_toggle As Boolean = False
    Public epszz_colors_alt(40005) As String
    Public fill_toggle As Boolean = False
    Public range_hidden As Boolean = True, max_min_hidden As Boolean = True
    Public scale_sig(10) As Double, scale_eps(10) As Double
    Public sigzz_red_to_blue As Boolean = True, epszz_red_to_blue As Boolean = True

    Public small_contour_marker_size As Int32 = 4
    Public big_contour_marker_size As Int32 = 8

    Public num_region_points As Int32 = 0
    Public Stress_Adj As Double = 1.0

    Public editing_shape As Boolean = False
    Public theta_step As Int32 = 5

    ''' <summary>
    ''' Each band starts at ±1e15, so it admits every value of ordinary size until it is narrowed.
    ''' </summary>
    Public thresh_max_sigzz As Double = 1e15
    Public thresh_min_sigzz As Double = -1e15
    Public thresh_max_epszz As Double = 1e15
    Public thresh_min_epszz As Double = -1e15
    Public thresh_max_sigxz As Double = 1e15
    Public thresh_min_sigxz As Double = -1e15
    Public thresh_max_sigyz As Double = 1e15
    Public thresh_min_sigyz As Double = -1e15
    Public thresholdtype As String = "inside"
    Public fill_point_index As Int32 = 0
    ''' <summary>
    ''' Without an As clause these elements are Object-typed, with 161 rows each and 6 or 15
    ''' columns.
    ''' </summary>
    Public homo_mat_array(160, 5), compo_mat_array(160, 14)

#End Region

#Region "Batch Runs"

    ''' <summary>
    ''' Batch tables hold 5,001 cases. Each results row has 25 columns, indices 0–24.
    ''' </summary>
    Public batch_cases As Int32 = 0
    Public batch_results_num As Int32 = 0
    Public batch_names(5000) As String
    Public batch_loads(5000, 6) As Double
    Public batch_results(5000, 24) As Double

#End Region

#Region "User Envelopes"

    ''' <summary>
    ''' Each extreme keeps its value, its x and y location, its load-case index and its name, linked
    ''' only by the shared prefix in their names.
    ''' </summary>
    Public bb_sigzz_min, bb_sigzz_max, bb_epszz_min, bb_epszz_max As Double
    Public bb_sigzz_min_x, bb_sigzz_min_y, bb_sigzz_max_x, bb_sigzz_max_y As Double
    Public bb_epszz_min_x, bb_epszz_min_y, bb_epszz_max_x, bb_epszz_max_y As Double
    Public bb_sigzz_min_lc, bb_sigzz_max_lc, bb_epszz_min_lc, bb_epszz_max_lc As Int32
    Public bb_sigzz_min_name, bb_sigzz_max_name, bb_epszz_min_name, bb_epszz_max_name As String

#End Region

End Module
