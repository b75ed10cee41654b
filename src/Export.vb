''' <summary>
''' Builds export coordinates for every station in Coordinates_Export and flattens them into
''' Point_Coord, one row per point holding station, x, y and z. It then closes DeltaZ and
''' Lean_Conceret_Form and shows SetOutForm modally to use the arrays. datum selects the path. At
''' zero, Station_Coordinate is copied with Z_Megr added to columns 6 and 12, giving five points per
''' station. When negative, the centre line and far edge are recomputed from Process_Result by
''' offsetting the boundary point perpendicular to the segment bearing, giving three points per
''' station. A positive datum skips both branches, so Coordinates_Export stays zero and Point_Coord
''' keeps its earlier contents.
''' </summary>
Module Export
    ''' <summary>
    ''' One row per station with the 16 columns listed in Compute_For_Export.
    ''' </summary>
    Public Coordinates_Export(,) As Double
    Public datum As Double
    ''' <summary>
    ''' Rows hold station, x, y, z, and the row count depends on the datum branch.
    ''' </summary>
    Public Point_Coord(,) As Double

    ''' <summary>
    ''' Added only to columns 6 and 12, and only in the zero-datum branch.
    ''' </summary>
    Public Z_Megr As Double
    Public Sub Compute_For_Export()
        ' ReDim without Preserve zeroes the array, so any column a branch does not write is
        ' exported as 0.
        ReDim Coordinates_Export(Process.Number_of_kilometraj_and_intervals - 1, 15)

        ' Coordinates_Export(i, 0) = Station
        'Coordinates_Export(i, 1) = X_Cntr_Lns 
        'Coordinates_Export(i, 2) = Y_Cntr_Lns 
        'Coordinates_Export(i, 3) = Z_Brm_Or_Fnll 
        'Coordinates_Export(i, 4) = X_Lft_Lns 
        'Coordinates_Export(i, 5) = Y_Lft_Lns 
        'Coordinates_Export(i, 6) = Z_Lft_Lns 
        'Coordinates_Export(i, 7) = X_Lft_Or_Edge 
        'Coordinates_Export(i, 8) = Y_Lft_Or_Edge
        'Coordinates_Export(i, 9) = Z_Lft_Or_Edge_after_delta_Z 
        'Coordinates_Export(i, 10) = X_Rc_Lns
        'Coordinates_Export(i, 11) = Y_Rc_Lns 
        'Coordinates_Export(i, 12) = Z_Rc_Lns 
        'Coordinates_Export(i, 13) = X_Rc_Or_Edge 
        'Coordinates_Export(i, 14) = Y_Rc_Or_Edge 
        'Coordinates_Export(i, 15) = Z_Rc_Or_Edge_after_delta_Z

        If datum = 0 Then

            ' Column-for-column copy, except the two elevations that get Z_Megr.
            For i As Integer = 0 To Process.Number_of_kilometraj_and_intervals - 1
                Coordinates_Export(i, 0) = Process.Station_Coordinate(i, 0)
                Coordinates_Export(i, 1) = Process.Station_Coordinate(i, 1)
                Coordinates_Export(i, 2) = Process.Station_Coordinate(i, 2)
                Coordinates_Export(i, 3) = Process.Station_Coordinate(i, 3)
                Coordinates_Export(i, 4) = Process.Station_Coordinate(i, 4)
                Coordinates_Export(i, 5) = Process.Station_Coordinate(i, 5)
                Coordinates_Export(i, 6) = Process.Station_Coordinate(i, 6) + Z_Megr
                Coordinates_Export(i, 7) = Process.Station_Coordinate(i, 7)
                Coordinates_Export(i, 8) = Process.Station_Coordinate(i, 8)
                Coordinates_Export(i, 9) = Process.Station_Coordinate(i, 9)
                Coordinates_Export(i, 10) = Process.Station_Coordinate(i, 10)
                Coordinates_Export(i, 11) = Process.Station_Coordinate(i, 11)
                Coordinates_Export(i, 12) = Process.Station_Coordinate(i, 12) + Z_Megr
                Coordinates_Export(i, 13) = Process.Station_Coordinate(i, 13)
                Coordinates_Export(i, 14) = Process.Station_Coordinate(i, 14)
                Coordinates_Export(i, 15) = Process.Station_Coordinate(i, 15)

            Next

            ' Station i fills rows i*5 through i*5+4: axis, left projection, left border, right
            ' projection, right border. Station 2, for example, fills rows 10 to 14.
            ReDim Point_Coord(Process.Number_of_kilometraj_and_intervals * 5 - 1, 3)
            For i As Integer = 0 To Process.Number_of_kilometraj_and_intervals - 1
                'Axis Points
                Point_Coord(i * 5, 0) = Coordinates_Export(i, 0) 'Megr
                Point_Coord(i * 5, 1) = Coordinates_Export(i, 1) 'x
                Point_Coord(i * 5, 2) = Coordinates_Export(i, 2) 'y
                Point_Coord(i * 5, 3) = Coordinates_Export(i, 3) 'z

                'Left Point Projection
                Point_Coord(i * 5 + 1, 0) = Coordinates_Export(i, 0) 'Megr
                Point_Coord(i * 5 + 1, 1) = Coordinates_Export(i, 4) 'x
                Point_Coord(i * 5 + 1, 2) = Coordinates_Export(i, 5) 'y
                Point_Coord(i * 5 + 1, 3) = Coordinates_Export(i, 6) 'z

                'Left Point Border   
                Point_Coord(i * 5 + 2, 0) = Coordinates_Export(i, 0) 'Megr
                Point_Coord(i * 5 + 2, 1) = Coordinates_Export(i, 7) 'x
                Point_Coord(i * 5 + 2, 2) = Coordinates_Export(i, 8) 'y
                Point_Coord(i * 5 + 2, 3) = Coordinates_Export(i, 9) 'z

                'Right Point Projection
                Point_Coord(i * 5 + 3, 0) = Coordinates_Export(i, 0) 'Megr
                Point_Coord(i * 5 + 3, 1) = Coordinates_Export(i, 10) 'x
                Point_Coord(i * 5 + 3, 2) = Coordinates_Export(i, 11) 'y
                Point_Coord(i * 5 + 3, 3) = Coordinates_Export(i, 12) 'z

                'Right Point Border   
                Point_Coord(i * 5 + 4, 0) = Coordinates_Export(i, 0) 'Megr
                Point_Coord(i * 5 + 4, 1) = Coordinates_Export(i, 13) 'x
                Point_Coord(i * 5 + 4, 2) = Coordinates_Export(i, 14) 'y
                Point_Coord(i * 5 + 4, 3) = Coordinates_Export(i, 15) 'z
            Next

        ElseIf datum < 0 Then


            Dim SurfaceRoad, SplayRoad As Double

            ' Angle_Segment(i) is the bearing in radians, from +Y toward +X, of the segment from
            ' boundary point i to i + 1. The last entry is not filled, so the last station reuses
            ' entry N - 2.
            Dim Angle_Segment(Process.Number_of_kilometraj_and_intervals - 1) As Double

            ' Stops at N - 2 because each bearing needs the next boundary point.
            For i As Integer = 0 To Process.Number_of_kilometraj_and_intervals - 2

                Coordinates_Export(i, 0) = Process.Process_Result(i, 0) '_Megr_Sta 
                Coordinates_Export(i, 7) = Process.Process_Result(i, 12) '_Megr_Sta Longitude of boundary X
                Coordinates_Export(i, 8) = Process.Process_Result(i, 13) '_Megr_Sta Latitude of boundary Y 
                ' The negative datum lowers the boundary elevation by its size.
                Coordinates_Export(i, 9) = Process.Process_Result(i, 14) + datum '_Megr_Sta Elevation of boundary   

                Dim XD2 As Double = Process.Process_Result(i + 1, 12) - Coordinates_Export(i, 7) 'Longitude of boundary X
                Dim YD2 As Double = Process.Process_Result(i + 1, 13) - Coordinates_Export(i, 8) 'Latitude of boundary Y
                ' Atan of |dx/dy| is the angle from the Y axis within one quadrant, and the sign
                ' tests map it to the full circle. Example: XD2 = 1 and YD2 = -1 give pi/4, and
                ' the second case gives 3pi/4. YD2 = 0 with XD2 = 3 gives +infinity, Atan gives
                ' pi/2, and the first case keeps pi/2.
                Dim Alpha1 As Double = Math.Atan(Math.Abs(XD2 / YD2))
                If (XD2 >= 0) And (YD2 >= 0) Then
                    Angle_Segment(i) = Alpha1
                ElseIf (XD2 >= 0) And (YD2 < 0) Then
                    Angle_Segment(i) = Math.PI - Alpha1 'value in radian
                ElseIf (XD2 <= 0) And (YD2 <= 0) Then
                    Angle_Segment(i) = Math.PI + Alpha1 'value in radian
                ElseIf (XD2 <= 0) And (YD2 > 0) Then
                    Angle_Segment(i) = 2 * Math.PI - Alpha1 'value in radian
                End If


                ' The ratio of column 1 to column 2, times the depth |datum|, is an extra
                ' horizontal distance. Example: 1.5 / 1 with datum -2 gives 3. SplayRoad does the
                ' same with columns 10 and 9.
                SurfaceRoad = Process.Process_Result(i, 1) / Process.Process_Result(i, 2) * Math.Abs(datum)
                SplayRoad = Process.Process_Result(i, 10) / Process.Process_Result(i, 9) * Math.Abs(datum)

                ' Moves the boundary point by columns 4 + 3 + SurfaceRoad along bearing - pi/2.
                ' Because the bearing is measured from +Y, Sin gives the x part and Cos the y
                ' part. Bearing 0 gives sin -1 and cos 0, a move toward -X.
                Coordinates_Export(i, 1) = Coordinates_Export(i, 7) + (Process.Process_Result(i, 4) + Process.Process_Result(i, 3) + SurfaceRoad) * Math.Sin(Angle_Segment(i) - Math.PI / 2) 'CH_axis
                Coordinates_Export(i, 2) = Coordinates_Export(i, 8) + (Process.Process_Result(i, 4) + Process.Process_Result(i, 3) + SurfaceRoad) * Math.Cos(Angle_Segment(i) - Math.PI / 2) 'CH_axis
                ' Elevation changes by that distance times column 5 read as a percentage. A
                ' distance of 10 with 2 gives +0.2.
                Coordinates_Export(i, 3) = Coordinates_Export(i, 9) + (Process.Process_Result(i, 4) + Process.Process_Result(i, 3) + SurfaceRoad) * Process.Process_Result(i, 5) * 0.01 'CH_axis


                ' The far edge uses bearing + pi/2, the opposite side, with distance columns 7 + 8
                ' + SplayRoad and the column 6 percentage for elevation.
                Coordinates_Export(i, 13) = Coordinates_Export(i, 7) + (Process.Process_Result(i, 7) + Process.Process_Result(i, 8) + SplayRoad) * Math.Sin(Angle_Segment(i) + Math.PI / 2)
                Coordinates_Export(i, 14) = Coordinates_Export(i, 8) + (Process.Process_Result(i, 7) + Process.Process_Result(i, 8) + SplayRoad) * Math.Cos(Angle_Segment(i) + Math.PI / 2)
                Coordinates_Export(i, 15) = Coordinates_Export(i, 9) + (Process.Process_Result(i, 7) + Process.Process_Result(i, 8) + SplayRoad) * Process.Process_Result(i, 6) * 0.01

            Next

            ' The last station has no next point, so it is computed outside the loop with the
            ' previous segment's bearing.
            SurfaceRoad = Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 1) / Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 2) * Math.Abs(datum)
            SplayRoad = Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 10) / Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 9) * Math.Abs(datum)
            Coordinates_Export(Process.Number_of_kilometraj_and_intervals - 1, 0) = Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 0) '_Megr_Sta 
            Coordinates_Export(Process.Number_of_kilometraj_and_intervals - 1, 7) = Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 12) '_Megr_Sta 
            Coordinates_Export(Process.Number_of_kilometraj_and_intervals - 1, 8) = Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 13) '_Megr_Sta 
            Coordinates_Export(Process.Number_of_kilometraj_and_intervals - 1, 9) = Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 14) + datum '_Megr_Sta 

            Coordinates_Export(Process.Number_of_kilometraj_and_intervals - 1, 1) = Coordinates_Export(Process.Number_of_kilometraj_and_intervals - 1, 7) + (Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 4) + Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 3) + SurfaceRoad) * Math.Sin(Angle_Segment(Process.Number_of_kilometraj_and_intervals - 2) - Math.PI / 2) 'CH_axis
            Coordinates_Export(Process.Number_of_kilometraj_and_intervals - 1, 2) = Coordinates_Export(Process.Number_of_kilometraj_and_intervals - 1, 8) + (Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 4) + Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 3) + SurfaceRoad) * Math.Cos(Angle_Segment(Process.Number_of_kilometraj_and_intervals - 2) - Math.PI / 2) 'CH_axis
            Coordinates_Export(Process.Number_of_kilometraj_and_intervals - 1, 3) = Coordinates_Export(Process.Number_of_kilometraj_and_intervals - 1, 9) + (Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 4) + Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 3) + SurfaceRoad) * Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 5) * 0.01 'CH_axis

            Coordinates_Export(Process.Number_of_kilometraj_and_intervals - 1, 13) = Coordinates_Export(Process.Number_of_kilometraj_and_intervals - 1, 7) + (Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 7) + Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 8) + SplayRoad) * Math.Sin(Angle_Segment(Process.Number_of_kilometraj_and_intervals - 2) + Math.PI / 2)
            Coordinates_Export(Process.Number_of_kilometraj_and_intervals - 1, 14) = Coordinates_Export(Process.Number_of_kilometraj_and_intervals - 1, 8) + (Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 7) + Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 8) + SplayRoad) * Math.Cos(Angle_Segment(Process.Number_of_kilometraj_and_intervals - 2) + Math.PI / 2)
            Coordinates_Export(Process.Number_of_kilometraj_and_intervals - 1, 15) = Coordinates_Export(Process.Number_of_kilometraj_and_intervals - 1, 9) + (Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 7) + Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 8) + SplayRoad) * Process.Process_Result(Process.Number_of_kilometraj_and_intervals - 1, 6) * 0.01

            ' Three rows per station: centre line, boundary, far edge. Columns 4 to 6 and 10 to 12
            ' stay zero here and are not written out.
            ReDim Point_Coord(Process.Number_of_kilometraj_and_intervals * 3 - 1, 3)
            For i As Integer = 0 To Process.Number_of_kilometraj_and_intervals - 1
                Point_Coord(i * 3, 0) = Coordinates_Export(i, 0)
                Point_Coord(i * 3, 1) = Coordinates_Export(i, 1)
                Point_Coord(i * 3, 2) = Coordinates_Export(i, 2)
                Point_Coord(i * 3, 3) = Coordinates_Export(i, 3)
                '-----------------------------------------
                Point_Coord(i * 3 + 1, 0) = Coordinates_Export(i, 0)
                Point_Coord(i * 3 + 1, 1) = Coordinates_Export(i, 7)
                Point_Coord(i * 3 + 1, 2) = Coordinates_Export(i, 8)
                Point_Coord(i * 3 + 1, 3) = Coordinates_Export(i, 9)
                '----------------------------------------
                Point_Coord(i * 3 + 2, 0) = Coordinates_Export(i, 0)
                Point_Coord(i * 3 + 2, 1) = Coordinates_Export(i, 13)
                Point_Coord(i * 3 + 2, 2) = Coordinates_Export(i, 14)
                Point_Coord(i * 3 + 2, 3) = Coordinates_Export(i, 15)

            Next
        End If


        ' ShowDialog blocks until SetOutForm closes, so Compute_For_Export returns only after
        ' that.
        DeltaZ.Close()
        Lean_Conceret_Form.Close()
        SetOutForm.ShowDialog()

    End Sub

End Module
