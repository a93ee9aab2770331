Option Strict Off

''' <summary>
''' Vertex arrays are read from row 1 and column 1 (x) and column 2 (y). Row 0 and column 0 are
''' never read. The area, centroid, inertia and perimeter routines use only consecutive pairs and
''' add no closing edge, so the first vertex must be repeated as the last.
''' </summary>
Module Polygon_Operations
    Public Const tol = 0.0001

    Public Function distance_2points(ByVal x1 As Double, ByVal y1 As Double, _
                                     ByVal x2 As Double, ByVal y2 As Double) As Double
        Dim xx, yy, Distance As Double
        xx = x2 - x1
        yy = y2 - y1
        Distance = (xx ^ 2 + yy ^ 2) ^ 0.5
        Return Distance
    End Function

    Public Function Polygon_Area(ByVal vertices(,) As Double) As Double
        'Calculates the area of an uf-polygon using shoelace method
        'Enter coordinates for one vertex per row (x in column 1, y in column 2) 
        'in clockwise order.
        'shoelace method returns the negative value in counterclockwise order
        'Returns negative area if vertices are in counterclockwise order
        Dim i, j As Integer
        For i = 1 To UBound(vertices)
            j = j + 1
        Next i
        Dim x1, x2, y1, y2, area As Double
        area = 0
        For i = 1 To j - 1
            x1 = vertices(i, 1)
            x2 = vertices(i + 1, 1)
            y1 = vertices(i, 2)
            y2 = vertices(i + 1, 2)
            area = area + x1 * y2 - x2 * y1
        Next i
        area = area / 2
        ' Negating makes clockwise input positive. The unit square (0,0),(0,1),(1,1),(1,0),(0,0)
        ' sums to -2, halves to -1 and returns 1.
        Return -area
    End Function

    Public Function Polygon_Area_Chart(ByVal shape As DataVisualization.Charting.Series) As Double

        Dim count, i As Integer
        count = shape.Points.Count

        Dim x1, x2, y1, y2, area As Double
        area = 0
        ' Points are zero-based and there is no wrap to the first point. Fewer than two points
        ' return 0.
        For i = 1 To count - 1
            x1 = shape.Points(i - 1).XValue
            x2 = shape.Points(i).XValue
            y1 = shape.Points(i - 1).YValues(0)
            y2 = shape.Points(i).YValues(0)
            area = area + x1 * y2 - x2 * y1
        Next i
        area = area / 2
        Return -area
    End Function


    Public Function polygon_centroid(ByVal vertices(,) As Double) As Double()
        ' Calculates the centroid of an uf-polygon
        ' Enter coordinates for one vertex per row 
        ' (x in column 1, y in column 2) in clockwise order.
        Dim i, j As Integer
        For i = 1 To UBound(vertices)
            j = j + 1
        Next i
        Dim x1, x2, y1, y2, area, xcentroid, ycentroid As Double
        ' Results go in elements 1 and 2, and element 0 stays 0.
        Dim xycentroid(2) As Double
        xcentroid = 0
        ycentroid = 0
        area = Polygon_Area(vertices)
        For i = 1 To j - 1
            x1 = vertices(i, 1)
            x2 = vertices(i + 1, 1)
            y1 = vertices(i, 2)
            y2 = vertices(i + 1, 2)
            xcentroid = xcentroid + (x1 + x2) * (x1 * y2 - x2 * y1)
            ycentroid = ycentroid + (y1 + y2) * (x1 * y2 - x2 * y1)
        Next i

        ' Because area is already negated, -(6*area) is six times the standard signed area, so the
        ' sign cancels for either direction. The unit square gives sums of -3 and -3 and a
        ' centroid of (0.5, 0.5). A zero area makes the result non-finite.
        xycentroid(1) = -(6 * area) ^ -1 * xcentroid
        xycentroid(2) = -(6 * area) ^ -1 * ycentroid
        Return xycentroid
    End Function

    Public Function polygon_centroid_chart(ByVal shape As DataVisualization.Charting.Series) As Double()
        ' Calculates the centroid of an uf-polygon
        ' Enter coordinates for one vertex per row 
        ' (x in column 1, y in column 2) in clockwise order.
        Dim i, count As Integer
        count = shape.Points.Count
        Dim x1, x2, y1, y2, area, xcentroid, ycentroid As Double
        Dim xycentroid(2) As Double
        xcentroid = 0
        ycentroid = 0
        area = Polygon_Area_Chart(shape)
        For i = 1 To count - 1
            x1 = shape.Points(i - 1).XValue
            x2 = shape.Points(i).XValue
            y1 = shape.Points(i - 1).YValues(0)
            y2 = shape.Points(i).YValues(0)
            xcentroid = xcentroid + (x1 + x2) * (x1 * y2 - x2 * y1)
            ycentroid = ycentroid + (y1 + y2) * (x1 * y2 - x2 * y1)
        Next i

        xycentroid(1) = -(6 * area) ^ -1 * xcentroid
        xycentroid(2) = -(6 * area) ^ -1 * ycentroid
        Return xycentroid
    End Function


    Public Function polygon_inertia(ByVal vertices(,) As Double) As Double()
        ' Calculates the area moments of inertia of an uf-polygon
        ' Enter coordinates for one vertex per row 
        ' (x in column 1, y in column 2) in clockwise order.
        Dim i, j As Integer
        For i = 1 To UBound(vertices)
            j = j + 1
        Next i
        Dim x1, x2, y1, y2, area, xcentroid, ycentroid As Double
        Dim Ixx, Iyy, Ixy As Double
        Ixx = 0
        Iyy = 0
        Ixy = 0
        area = Polygon_Area(vertices)
        Dim xycentroid() As Double = polygon_centroid(vertices)
        ' Elements 1 to 3 hold the centroidal Ixx, Iyy and Ixy, and element 0 is unused.
        Dim IX_IY_PXY(3) As Double
        xcentroid = xycentroid(1)
        ycentroid = xycentroid(2)
        For i = 1 To j - 1
            x1 = vertices(i, 1)
            x2 = vertices(i + 1, 1)
            y1 = vertices(i, 2)
            y2 = vertices(i + 1, 2)
            Ixx = Ixx + (y1 ^ 2 + y1 * y2 + y2 ^ 2) * (x1 * y2 - x2 * y1)
            Iyy = Iyy + (x1 ^ 2 + x1 * x2 + x2 ^ 2) * (x1 * y2 - x2 * y1)
            Ixy = Ixy + (x1 * y2 + 2 * x1 * y1 + 2 * x2 * y2 + x2 * y1) * _
                    (x1 * y2 - x2 * y1)
        Next i

        ' The sums are moments about the origin. Subtracting area·ȳ², area·x̄² and area·x̄·ȳ moves
        ' them to the centroid. For the unit square, Ixx about the origin is 1/3 and minus 0.25
        ' gives 1/12, while Ixy is 0.25 minus 0.25, which is 0. Counterclockwise input gives all
        ' three with the opposite sign.
        IX_IY_PXY(1) = (-(1 / 12) * Ixx) - area * ycentroid ^ 2
        IX_IY_PXY(2) = (-(1 / 12) * Iyy) - area * xcentroid ^ 2
        IX_IY_PXY(3) = (-(1 / 24) * Ixy) - area * xcentroid * ycentroid
        Return IX_IY_PXY
    End Function

    Public Function polygon_inertia_chart(ByVal shape As DataVisualization.Charting.Series) As Double()
        ' Calculates the area moments of inertia of an uf-polygon
        ' Enter coordinates for one vertex per row 
        ' (x in column 1, y in column 2) in clockwise order.
        Dim i, count As Integer
        count = shape.Points.Count
        Dim x1, x2, y1, y2, area, xcentroid, ycentroid As Double
        Dim Ixx, Iyy, Ixy As Double
        Ixx = 0
        Iyy = 0
        Ixy = 0
        area = Polygon_Area_Chart(shape)
        Dim xycentroid() As Double = polygon_centroid_chart(shape)
        Dim IX_IY_PXY(3) As Double
        xcentroid = xycentroid(1)
        ycentroid = xycentroid(2)
        For i = 1 To count - 1
            x1 = shape.Points(i - 1).XValue
            x2 = shape.Points(i).XValue
            y1 = shape.Points(i - 1).YValues(0)
            y2 = shape.Points(i).YValues(0)
            Ixx = Ixx + (y1 ^ 2 + y1 * y2 + y2 ^ 2) * (x1 * y2 - x2 * y1)
            Iyy = Iyy + (x1 ^ 2 + x1 * x2 + x2 ^ 2) * (x1 * y2 - x2 * y1)
            Ixy = Ixy + (x1 * y2 + 2 * x1 * y1 + 2 * x2 * y2 + x2 * y1) * _
                    (x1 * y2 - x2 * y1)
        Next i

        IX_IY_PXY(1) = (-(1 / 12) * Ixx) - area * ycentroid ^ 2
        IX_IY_PXY(2) = (-(1 / 12) * Iyy) - area * xcentroid ^ 2
        IX_IY_PXY(3) = (-(1 / 24) * Ixy) - area * xcentroid * ycentroid
        Return IX_IY_PXY
    End Function


    Public Function Point_in_Polygon(ByVal x As Double, ByVal y As Double, ByVal vertices( _
                            , ) As Double) As Boolean
        'Finds if a point lies in a polygon
        'assumes the polygon is ordered clockwise
        Dim i, j As Integer
        ' Rows whose x is exactly 9999 are not counted, and then rows 1 to j are used, so such
        ' rows must come after all real vertices.
        For i = 1 To UBound(vertices)
            If vertices(i, 1) = 9999 Then
            Else
                j = j + 1
            End If
        Next i
        ' This first term is the closing edge from the last counted row back to row 1. If the
        ' array already repeats row 1 at the end, that edge has zero length and adds 0.
        Dim total As Double = GetAngle(vertices(j, 1), vertices(j, 2), x, y, vertices(1, 1), _
                               vertices(1, 2))
        For i = 1 To j - 1
            total += GetAngle(vertices(i, 1), vertices(i, 2), x, y, vertices(i + 1, 1), vertices(i + 1, 2))
        Next i
        ' The angles each edge subtends at the point sum to about ±2π inside and about 0 outside,
        ' and Abs makes vertex direction irrelevant. A point on an edge sums to about ±π, so the
        ' 0.01 threshold counts boundary points as inside.
        Return Math.Abs(total) > 0.01
    End Function

    Public Function Point_in_Chart_Polygon_High(ByVal x As Double, ByVal y As Double, _
                                  ByVal series As DataVisualization.Charting.Series) As Boolean
        ' The series needs at least one point, because an empty one makes Points(-1) throw.
        Dim totalpoints = series.Points.Count
        Dim i As Integer
        'Finds if a point lies in a polygon
        Dim total As Double = GetAngle(series.Points(totalpoints - 1).XValue, _
                                       series.Points(totalpoints - 1).YValues(0), x, y, _
                                       series.Points(0).XValue, series.Points(0).YValues(0))
        For i = 0 To totalpoints - 2
            total += GetAngle(series.Points(i).XValue, series.Points(i).YValues(0), x, y, series.Points(i + 1).XValue, series.Points(i + 1).YValues(0))
        Next i
        ' The threshold 5 lies between π and 2π, so points lying on an edge count as outside here,
        ' unlike in Point_in_Chart_Polygon.
        Return Math.Abs(total) > 5
    End Function

    Public Function Point_in_Chart_Polygon(ByVal x As Double, ByVal y As Double, _
                                      ByVal series As DataVisualization.Charting.Series) As Boolean
        Dim totalpoints = series.Points.Count
        Dim i As Integer
        'Finds if a point lies in a polygon
        Dim total As Double = GetAngle(series.Points(totalpoints - 1).XValue, _
                                       series.Points(totalpoints - 1).YValues(0), x, y, _
                                       series.Points(0).XValue, series.Points(0).YValues(0))
        For i = 0 To totalpoints - 2
            total += GetAngle(series.Points(i).XValue, series.Points(i).YValues(0), x, y, series.Points(i + 1).XValue, series.Points(i + 1).YValues(0))
        Next i

        Return Math.Abs(total) > 0.01
    End Function

    ''' <summary>
    ''' This is the angle at B from BA to BC, taken as Atan2(cross, dot) in (-π, π]. It is positive
    ''' when BA turns counterclockwise onto BC. Inputs are narrowed to Single, and when B equals A
    ''' or C both products are 0, so Atan2 returns 0.
    ''' </summary>
    Public Function GetAngle(ByVal Ax As Single, ByVal Ay As Single, _
        ByVal Bx As Single, ByVal By As Single, _
        ByVal Cx As Single, ByVal Cy As Single) As Single
        ' Return the angle ABC.
        ' Return a value between PI and -PI.
        Dim dot_product As Single = DotProduct(Ax, Ay, Bx, By, Cx, Cy)

        ' Find the cross product.
        Dim cross_product As Single = CrossProductLength(Ax, Ay, Bx, By, Cx, Cy)

        ' Calculate the angle.
        Dim theta As Single = CSng(Math.Atan2(CDbl(cross_product), CDbl(dot_product)))

        Return theta
    End Function

    ' Return the dot product AB · BC.
    Private Function DotProduct(ByVal Ax As Single, ByVal Ay As Single, _
        ByVal Bx As Single, ByVal By As Single, _
        ByVal Cx As Single, ByVal Cy As Single) As Single
        ' Get the vectors' coordinates.
        Dim BAx As Single = Ax - Bx
        Dim BAy As Single = Ay - By
        Dim BCx As Single = Cx - Bx
        Dim BCy As Single = Cy - By

        ' Calculate the dot product.
        Dim dot_product As Single = BAx * BCx + BAy * BCy

        Return dot_product
    End Function

    ' Return the cross product AB x BC.
    ' The cross product is a vector perpendicular to AB
    ' and BC having length |AB| * |BC| * Sin(theta) and
    ' with direction given by the right-hand rule.
    ' For two vectors in the X-Y plane, the result is a
    ' vector with X and Y components 0 so the Z component
    ' gives the vector's length and direction.
    Private Function CrossProductLength(ByVal Ax As Single, ByVal Ay As Single, _
        ByVal Bx As Single, ByVal By As Single, _
        ByVal Cx As Single, ByVal Cy As Single) As Single
        ' Get the vectors' coordinates.
        Dim BAx As Single = Ax - Bx
        Dim BAy As Single = Ay - By
        Dim BCx As Single = Cx - Bx
        Dim BCy As Single = Cy - By

        ' Calculate the Z coordinate of the cross product.
        Dim cross_product_length As Single = BAx * BCy - BAy * BCx

        Return cross_product_length
    End Function

    Public Function degrees(ByVal radians As Double) As Double
        Return (180 / Math.PI) * radians
    End Function

    Public Function radians(ByVal degrees As Double) As Double
        Return (Math.PI / 180) * degrees
    End Function


    Public Function draw_circle(ByVal center_x As Double, ByVal center_y As Double, _
                              ByVal radius As Double, ByVal theta_start As Double, _
                              ByVal theta_stop As Double, ByVal theta_step As Integer) As Double(,)

        Dim i, total_arcs As Integer
        Dim theta As Double
        ' The point count is span/step + 1 when the step divides the span, and one more otherwise
        ' so theta_stop gets its own row. 0 to 90 step 30 gives 4 rows; 0 to 100 step 30 gives 5
        ' (0, 30, 60, 90, 100). Row 0 stays (0, 0).
        If (theta_stop - theta_start) Mod theta_step = 0 Then
            total_arcs = Math.Truncate((Math.Abs(theta_start - theta_stop) / theta_step)) + 1
        Else
            total_arcs = Math.Truncate((Math.Abs(theta_start - theta_stop) / theta_step)) + 2
        End If
        Dim xycoordinates(total_arcs, 2) As Double
        i = 1
        theta = theta_start
        ' Angles advance from theta_start by theta_step, and only the last row is forced to
        ' theta_stop.
        For i = 1 To total_arcs - 1
            ' Minus cos puts 0° at the leftmost point, and increasing theta passes over the top,
            ' which is clockwise on a y-up chart.
            xycoordinates(i, 1) = center_x - radius * Math.Cos(radians(theta))
            xycoordinates(i, 2) = center_y + radius * Math.Sin(radians(theta))
            theta = theta + theta_step
        Next i
        theta = theta_stop
        xycoordinates(total_arcs, 1) = center_x - radius * Math.Cos(radians(theta))
        xycoordinates(total_arcs, 2) = center_y + radius * Math.Sin(radians(theta))
        Return xycoordinates
    End Function

    Public Function draw_circle_TUBE(ByVal center_x As Double, ByVal center_y As Double, _
                              ByVal radius As Double, ByVal theta_start As Integer, _
                              ByVal theta_stop As Double, ByVal theta_step As Integer) As Double(,)

        Dim i, total_arcs As Integer
        Dim theta As Double
        If (theta_stop - theta_start) Mod theta_step = 0 Then
            total_arcs = Math.Truncate((Math.Abs(theta_start - theta_stop) / theta_step)) + 1
        Else
            total_arcs = Math.Truncate((Math.Abs(theta_start - theta_stop) / theta_step)) + 2
        End If
        Dim xycoordinates(total_arcs, 2) As Double
        i = 1
        theta = theta_start
        For i = 1 To total_arcs - 1
            ' Plus cos puts 0° at the rightmost point, and increasing theta runs counterclockwise.
            xycoordinates(i, 1) = center_x + radius * Math.Cos(radians(theta))
            xycoordinates(i, 2) = center_y + radius * Math.Sin(radians(theta))
            theta = theta + theta_step
        Next i
        theta = theta_stop
        xycoordinates(total_arcs, 1) = center_x + radius * Math.Cos(radians(theta))
        xycoordinates(total_arcs, 2) = center_y + radius * Math.Sin(radians(theta))
        Return xycoordinates
    End Function

    ''' <summary>
    ''' The radius comes from the third point only, and the second point sets just an angle.
    ''' </summary>
    Public Function draw_arc_3points(ByVal center_x As Double, ByVal center_y As Double, _
                        ByVal x2 As Double, ByVal y2 As Double, ByVal x3 As Double, _
                        ByVal y3 As Double, ByVal theta_step As Integer) As Double(,)
        'Calculates the coordinates for a circle
        Dim radius As Double = distance_2points(center_x, center_y, x3, y3)
        ' This is the angle at the centre between the leftward direction and the point, from 0 to
        ' 180. Points below the centre are mapped to 360 minus that, which matches draw_circle: 90
        ' is the top and 270 the bottom.
        Dim theta_2 As Double = Math.Abs(Polygon_Operations.degrees(GetAngle(center_x - 1, _
                        center_y, center_x, center_y, x2, y2)))
        If y2 < center_y Then
            theta_2 = 360 - theta_2
        End If
        Dim theta3 As Double = Math.Abs(Polygon_Operations.degrees(GetAngle(center_x - 1, center_y, center_x, _
            center_y, x3, y3)))
        If y3 < center_y Then theta3 = 360 - theta3
        'have to adjust angles if larger than 180
        If Math.Abs(theta_2 - theta3) > 180 Then
            If theta_2 < theta3 Then
                theta_2 += 360
            Else
                theta3 += 360
            End If
        End If
       
        ' The arc always runs from the smaller angle to the larger one, whichever point was given
        ' first.
        Dim theta_start, theta_stop As Double
        If theta_2 < theta3 Then
            theta_start = theta_2
            theta_stop = theta3
        Else
            theta_start = theta3
            theta_stop = theta_2
        End If
        'find total number of arcs
        Dim total_arcs As Integer
        If (theta_stop - theta_start) Mod theta_step = 0 Then
            total_arcs = Math.Truncate((Math.Abs(theta_start - theta_stop) / theta_step)) + 1
        Else
            total_arcs = Math.Truncate((Math.Abs(theta_start - theta_stop) / theta_step)) + 2
        End If
        Dim xycoordinates(,) As Double
        ReDim xycoordinates(total_arcs, total_arcs)
        xycoordinates = draw_circle(center_x, center_y, radius, theta_start, theta_stop, theta_step)

        draw_arc_3points = xycoordinates
    End Function

    Public Function dist_from_point_to_segment(ByVal x0 As Double, ByVal y0 As Double, _
                                ByVal x1 As Double, ByVal y1 As Double, _
                                ByVal x2 As Double, ByVal y2 As Double) As Double
        ' The distance to the nearest point of the segment: the projection onto the line through
        ' the two points is clamped to the segment's ends. A zero-length segment gives the
        ' distance to its point.
        Dim len2 As Double = (x2 - x1) ^ 2 + (y2 - y1) ^ 2
        Dim t As Double = 0
        If len2 > 0 Then t = Math.Max(0, Math.Min(1, ((x0 - x1) * (x2 - x1) + (y0 - y1) * (y2 - y1)) / len2))
        Dim dist As Double = Math.Sqrt((x1 + t * (x2 - x1) - x0) ^ 2 + (y1 + t * (y2 - y1) - y0) ^ 2)
        Return dist
    End Function


    Public Function point_on_polygon_perimeter(ByVal x0 As Double, ByVal y0 As Double, _
                                               ByVal shape As DataVisualization.Charting.Series) As Boolean
        Dim i As Integer
        ' This local tolerance hides the module-level tol.
        Dim tol As Double = 0.00001
        Dim mindist As Double = 10 ^ 15
        Dim x1, y1, x2, y2 As Double
        Dim n As Integer = shape.Points.Count
        For i = 1 To n - 1
            x1 = shape.Points(i - 1).XValue
            x2 = shape.Points(i).XValue
            y1 = shape.Points(i - 1).YValues(0)
            y2 = shape.Points(i).YValues(0)

            ' A series with fewer than two points leaves mindist at 10^15 and returns False.
            If dist_from_point_to_segment(x0, y0, x1, y1, x2, y2) < mindist Then
                mindist = dist_from_point_to_segment(x0, y0, x1, y1, x2, y2)
            End If

        Next i
        If mindist < tol Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' True when a vertex of shp lies inside other and not on its perimeter. Only points 0 to n-2
    ''' are tested, so the closing repeat of the first point is skipped. Perimeter points are
    ''' excluded because Point_in_Chart_Polygon counts them as inside.
    ''' </summary>
    Private Function vertex_strictly_inside(ByVal shp As DataVisualization.Charting.Series, _
                                            ByVal other As DataVisualization.Charting.Series) As Boolean
        Dim x, y As Double
        For i As Integer = 1 To shp.Points.Count - 1
            x = shp.Points(i - 1).XValue
            y = shp.Points(i - 1).YValues(0)
            If Point_in_Chart_Polygon(x, y, other) And Not point_on_polygon_perimeter(x, y, other) Then Return True
        Next i
        Return False
    End Function

    Public Function polygons_intersect(ByVal shp1 As DataVisualization.Charting.Series, _
                                      ByVal shp2 As DataVisualization.Charting.Series) As Boolean

        'To test; for each segment in each polygon, test whether
        ' they intersect. If so then there is an intersection.
        'Then, check whether a point in one polygon lies in the other.
        'Then see if the area and location of the centroid of the two 
        'polygons are equal. If so then one polygon is fully contained inside 
        'the other. 
        'assumes the polygon is ordered clockwise
        'assumes no overlapping segments
        Dim avalue As Boolean = True
        Dim tol As Double = 0.00001
        Dim xycentroid() As Double = New Double(2) {}
        Dim Ixx_Iyy_Ixy() As Double = New Double(3) {}
        Dim i, j As Integer
        Dim x1, y1, x2, y2 As Double
        Dim Ixx, Iyy, Ixx1, Iyy1 As Double
        Dim x3, x4, y3, y4, x0, y0 As Double
        Dim total_i As Integer = shp1.Points.Count
        Dim total_j As Integer = shp2.Points.Count
        For i = 1 To total_i - 1
            x1 = shp1.Points(i - 1).XValue
            x2 = shp1.Points(i).XValue
            y1 = shp1.Points(i - 1).YValues(0)
            y2 = shp1.Points(i).YValues(0)
            For j = 1 To total_j - 1
                x3 = shp2.Points(j - 1).XValue
                x4 = shp2.Points(j).XValue
                y3 = shp2.Points(j - 1).YValues(0)
                y4 = shp2.Points(j).YValues(0)
                'check whether any endpoints concide
                If (Math.Abs(x1 - x3) < tol And Math.Abs(y1 - y3) < tol) Or _
                   (Math.Abs(x1 - x4) < tol And Math.Abs(y1 - y4) < tol) Or _
                   (Math.Abs(x2 - x3) < tol And Math.Abs(y2 - y3) < tol) Or _
                   (Math.Abs(x2 - x4) < tol And Math.Abs(y2 - y4) < tol) Then
                Else
                    ' Edge pairs sharing an endpoint within tol are skipped above, so outlines
                    ' that touch only at a vertex are not reported here.
                    If SegmentsIntersect(x1, y1, x2, y2, x3, y3, x4, y4) Then
                        polygons_intersect = True
                        Exit Function
                    End If
                End If
            Next j
        Next i
        'see if any point of either polygon is inside of the other
        If vertex_strictly_inside(shp1, shp2) OrElse vertex_strictly_inside(shp2, shp1) Then
            polygons_intersect = True
            Exit Function
        End If

        'if not, then metric below checks whether one shape is fully contained in the
        'other
        If Polygon_Area_Chart(shp1) = Polygon_Area_Chart(shp2) Then
            ' This is reached only when no edges cross and no vertex of either polygon is strictly
            ' inside the other. Exact Double equality of area, Ixx and Iyy, together with shp1's
            ' centroid lying inside shp2, catches two matching outlines stacked on top of each
            ' other. Any rounding difference defeats it.
            xycentroid = polygon_centroid_chart(shp1)
            x0 = xycentroid(1)
            y0 = xycentroid(2)
            Ixx_Iyy_Ixy = polygon_inertia_chart(shp1)
            Ixx = Ixx_Iyy_Ixy(1)
            Iyy = Ixx_Iyy_Ixy(2)
            Ixx_Iyy_Ixy = polygon_inertia_chart(shp2)
            Ixx1 = Ixx_Iyy_Ixy(1)
            Iyy1 = Ixx_Iyy_Ixy(2)
            If Ixx = Ixx1 And Iyy = Iyy1 _
                    And Point_in_Chart_Polygon(x0, y0, shp2) Then
                polygons_intersect = True
                Exit Function
            End If
        End If

        polygons_intersect = False
    End Function

    Public Function polygon_intersects_itself(ByVal shp1 As DataVisualization.Charting.Series) As Boolean
        'returns True if A polygon intersects itself
        'returns False otherwise
        'To test; for each segment in each polygon, test whether
        ' they intersect. If so then there is an intersection.
        'assumes the polygon is ordered clockwise
        'assumes no overlapping segments
        Dim tol As Double = 0.00001
        Dim i, j, Total_points As Integer
        Dim x1, y1, x2, y2, x3, y3, x4, y4 As Double
        Total_points = shp1.Points.Count
        ' Each edge is also compared with itself and with its neighbours. Those pairs share
        ' endpoints and are skipped, leaving only crossings between non-adjacent edges. Every pair
        ' is tested twice.
        For i = 1 To Total_points - 1
            x1 = shp1.Points(i - 1).XValue
            x2 = shp1.Points(i).XValue
            y1 = shp1.Points(i - 1).YValues(0)
            y2 = shp1.Points(i).YValues(0)
            For j = 1 To Total_points - 1
                x3 = shp1.Points(j - 1).XValue
                x4 = shp1.Points(j).XValue
                y3 = shp1.Points(j - 1).YValues(0)
                y4 = shp1.Points(j).YValues(0)
                'check whether any endpoints concide
                If (Math.Abs(x1 - x3) < tol And Math.Abs(y1 - y3) < tol) Or _
                   (Math.Abs(x1 - x4) < tol And Math.Abs(y1 - y4) < tol) Or _
                   (Math.Abs(x2 - x3) < tol And Math.Abs(y2 - y3) < tol) Or _
                   (Math.Abs(x2 - x4) < tol And Math.Abs(y2 - y4) < tol) Then
                Else
                    If SegmentsIntersect(x1, y1, x2, y2, x3, y3, x4, y4) Then
                        polygon_intersects_itself = True
                        Exit Function
                    End If
                End If
            Next j
        Next i
        polygon_intersects_itself = False
    End Function

    ''' <summary>
    ''' Both segments are worked in Single, so coordinates keep only about seven significant digits.
    ''' The 0.0001 parallel cut-off applies to the cross product of the two direction vectors, so it
    ''' scales with the square of edge length: edges shorter than 0.01 are nearly always treated as
    ''' parallel.
    ''' </summary>
    Public Function SegmentsIntersect(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, _
    ByVal y2 As Double, ByVal A1 As Double, ByVal B1 As Double, ByVal A2 As Double, _
    ByVal B2 As Double) As Boolean

        'Returns true if the line segments intersect
        Const tol As Single = 0.0001 'used to decide if denominator is zero
        Dim dx1, dx2, dy1, dy2, denominator, t1, t2 As Single
        dx1 = x2 - x1
        dy1 = y2 - y1
        dx2 = A2 - A1
        dy2 = B2 - B1

        ' Parallel and collinear pairs both return False, so collinear edges that overlap are
        ' never reported as crossing.
        If Math.Abs(dx2 * dy1 - dy2 * dx1) < tol Then
            Return False
        End If

        ' t1 is the fraction along the second segment (A1,B1)-(A2,B2) and t2 the fraction along
        ' the first. For (0,0)-(2,0) against (1,-1)-(1,1) both come out 0.5.
        t1 = (dx1 * (B1 - y1) + dy1 * (x1 - A1)) / (dx2 * dy1 - dy2 * dx1)
        t2 = (dx2 * (y1 - B1) + dy2 * (A1 - x1)) / (dy2 * dx1 - dx2 * dy1)
        ' Both fractions must lie within 0.00001 to 0.99999, so segments that meet only at or very
        ' near an end are not counted.
        Return 0.00001 <= t1 And t1 <= 0.99999 And 0.00001 <= t2 And t2 <= 0.99999

    End Function


End Module
