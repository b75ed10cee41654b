''' <summary>
''' Draws a plan view of five polylines, one for each coordinate pair in a Station_Coordinate row,
''' fitted to Plan.PictureBox1 and then zoomed and panned. Draw_Plan finds the bounding box over all
''' five pairs and maps its centre to the box centre shifted by PanX and PanY. It picks one scale
''' for both axes, so shapes keep their proportions. Screen values go into a local array, and
''' consecutive rows are then joined; when Plan.CheckBox1 is checked, each row's column 0 value is
''' written at its column 7/8 point. Other code can set zoom, PanX and PanY before calling
''' Draw_Plan.
''' </summary>
Module DrawPlan

    ''' <summary>
    ''' Multiplies the fitted scale: 1 fits the whole drawing, and 2 doubles every distance from the
    ''' centre.
    ''' </summary>
    Public zoom As Single = 1
    ''' <summary>
    ''' Pan values are pixel offsets added to the box centre, so a PanX of 10 moves the drawing 10 px.
    ''' </summary>
    Public PanX As Single = 0
    ''' <summary>
    ''' This is the vertical counterpart of PanX. Positive values move the drawing down, because
    ''' screen coordinates increase downward.
    ''' </summary>
    Public PanY As Single = 0

    ''' <summary>
    ''' One pen draws each polyline, and PenJadvalPlan serves two of them; StationTextPlanBrush
    ''' colours the row labels.
    ''' </summary>
    Public PenAxPlan As Pen = New Pen(Color.White, 1)
    Public PenLeftPlan As Pen = New Pen(Color.Cyan, 1)
    Public PenRightPlan As Pen = New Pen(Color.Gold, 1)
    Public PenJadvalPlan As Pen = New Pen(Color.Red, 1)
    Public StationTextPlanBrush As Brush = New SolidBrush(Color.White)
    Public BackgroundPlan As Color = Color.Black


    ''' <summary>
    ''' Needs at least one row, because row 0 seeds the bounds and the closing label reads the last
    ''' row.
    ''' </summary>
    Public Sub Draw_Plan()

        Plan.PictureBox1.Refresh()
        Dim gr As Graphics = Plan.PictureBox1.CreateGraphics

        Dim x0 As Single = Plan.PictureBox1.Width / 2
        Dim y0 As Single = Plan.PictureBox1.Height / 2
        ' Pan shifts the target centre after fitting, so its pixel offset is the same at any zoom.
        x0 += PanX
        y0 += PanY
        'Find The Bounds Of The XY Values
        Dim xmax As Double = Station_Coordinate(0, 1)
        Dim xmin As Double = Station_Coordinate(0, 1)
        Dim ymax As Double = Station_Coordinate(0, 2)
        Dim ymin As Double = Station_Coordinate(0, 2)

        ' Columns 1, 4, 7, 10 and 13 hold a row's five X values. Revisiting row 0 does not change
        ' the result.
        For i As Integer = 0 To Number_of_kilometraj_and_intervals - 1

            If Station_Coordinate(i, 1) > xmax Then xmax = Station_Coordinate(i, 1)
            If Station_Coordinate(i, 4) > xmax Then xmax = Station_Coordinate(i, 4)
            If Station_Coordinate(i, 7) > xmax Then xmax = Station_Coordinate(i, 7)
            If Station_Coordinate(i, 10) > xmax Then xmax = Station_Coordinate(i, 10)
            If Station_Coordinate(i, 13) > xmax Then xmax = Station_Coordinate(i, 13)

        Next

        For i As Integer = 0 To Number_of_kilometraj_and_intervals - 1

            If Station_Coordinate(i, 1) < xmin Then xmin = Station_Coordinate(i, 1)
            If Station_Coordinate(i, 4) < xmin Then xmin = Station_Coordinate(i, 4)
            If Station_Coordinate(i, 7) < xmin Then xmin = Station_Coordinate(i, 7)
            If Station_Coordinate(i, 10) < xmin Then xmin = Station_Coordinate(i, 10)
            If Station_Coordinate(i, 13) < xmin Then xmin = Station_Coordinate(i, 13)

        Next

        ' Columns 2, 5, 8, 11 and 14 hold the matching Y values.
        For i As Integer = 0 To Number_of_kilometraj_and_intervals - 1

            If Station_Coordinate(i, 2) > ymax Then ymax = Station_Coordinate(i, 2)
            If Station_Coordinate(i, 5) > ymax Then ymax = Station_Coordinate(i, 5)
            If Station_Coordinate(i, 8) > ymax Then ymax = Station_Coordinate(i, 8)
            If Station_Coordinate(i, 11) > ymax Then ymax = Station_Coordinate(i, 11)
            If Station_Coordinate(i, 14) > ymax Then ymax = Station_Coordinate(i, 14)

        Next

        For i As Integer = 0 To Number_of_kilometraj_and_intervals - 1

            If Station_Coordinate(i, 2) < ymin Then ymin = Station_Coordinate(i, 2)
            If Station_Coordinate(i, 5) < ymin Then ymin = Station_Coordinate(i, 5)
            If Station_Coordinate(i, 8) < ymin Then ymin = Station_Coordinate(i, 8)
            If Station_Coordinate(i, 11) < ymin Then ymin = Station_Coordinate(i, 11)
            If Station_Coordinate(i, 14) < ymin Then ymin = Station_Coordinate(i, 14)

        Next
        'Get The Drawing Scale Factor
        Dim dx As Double = xmax - xmin
        ' If every point shares one X or one Y, dx or dy is 0. That axis's scale below then
        ' becomes infinite in Double arithmetic, so the other axis decides.
        Dim dy As Double = ymax - ymin

        'Get The Center Point
        Dim xc As Single = dx / 2 + xmin
        ' (xc, yc) is the centre of the bounding box, and it is drawn at (x0, y0).
        Dim yc As Single = dy / 2 + ymin

        'Scale Limited By Form Width And Height
        Dim scale1 As Double = Plan.PictureBox1.Width / dx / 1.2
        ' Each axis's scale fills its dimension divided by 1.2, using about 83% of it, and the
        ' smaller scale is kept so both axes fit. For example, a 1000 × 600 box with dx 500 and dy
        ' 200 gives 1.667 and 2.5, so 1.667 is used and the drawing is about 833 px wide.
        Dim scale2 As Double = Plan.PictureBox1.Height / dy / 1.2
        Dim scale As Double
        If scale1 <= scale2 Then scale = scale1 Else scale = scale2

        ' Zoom is applied after fitting, so a zoom above 1 can push the drawing past the box
        ' edges.
        scale *= zoom

        'In Coordinate X, Y and A 
        Dim XYA_value_in_Windows(Number_of_kilometraj_and_intervals, 15) As Single

        ' Column 0 is copied as is. Each X/Y pair is mapped to a screen point, while columns 3, 6,
        ' 9, 12 and 15 are only multiplied by scale, as lengths with no offset.
        For i As Integer = 0 To Number_of_kilometraj_and_intervals - 1
            XYA_value_in_Windows(i, 0) = Station_Coordinate(i, 0)

            XYA_value_in_Windows(i, 1) = x0 + ((Station_Coordinate(i, 1) - xc) * scale)
            ' Screen Y grows downward, so world Y is subtracted.
            XYA_value_in_Windows(i, 2) = y0 - ((Station_Coordinate(i, 2) - yc) * scale)
            XYA_value_in_Windows(i, 3) = Station_Coordinate(i, 3) * scale

            XYA_value_in_Windows(i, 4) = x0 + ((Station_Coordinate(i, 4) - xc) * scale)
            XYA_value_in_Windows(i, 5) = y0 - ((Station_Coordinate(i, 5) - yc) * scale)
            XYA_value_in_Windows(i, 6) = Station_Coordinate(i, 6) * scale

            XYA_value_in_Windows(i, 7) = x0 + ((Station_Coordinate(i, 7) - xc) * scale)
            XYA_value_in_Windows(i, 8) = y0 - ((Station_Coordinate(i, 8) - yc) * scale)
            XYA_value_in_Windows(i, 9) = Station_Coordinate(i, 9) * scale

            XYA_value_in_Windows(i, 10) = x0 + ((Station_Coordinate(i, 10) - xc) * scale)
            XYA_value_in_Windows(i, 11) = y0 - ((Station_Coordinate(i, 11) - yc) * scale)
            XYA_value_in_Windows(i, 12) = Station_Coordinate(i, 12) * scale

            XYA_value_in_Windows(i, 13) = x0 + ((Station_Coordinate(i, 13) - xc) * scale)
            XYA_value_in_Windows(i, 14) = y0 - ((Station_Coordinate(i, 14) - yc) * scale)
            XYA_value_in_Windows(i, 15) = Station_Coordinate(i, 15) * scale

        Next


        ' Each segment joins row i to row i + 1, so the loop stops one row early; with one row it
        ' draws no lines.
        For i As Integer = 0 To Number_of_kilometraj_and_intervals - 2
            ' Labels sit at the column 7/8 point, the polyline drawn with PenAxPlan.
            If Plan.CheckBox1.Checked = True Then gr.DrawString(XYA_value_in_Windows(i, 0).ToString(),
                                                                New Font("Microsoft Sans Serif", 8),
                                                                StationTextPlanBrush,
                                                                XYA_value_in_Windows(i, 7),
                                                                XYA_value_in_Windows(i, 8))
            gr.DrawLine(PenLeftPlan,
                        XYA_value_in_Windows(i, 1),
                        XYA_value_in_Windows(i, 2),
                        XYA_value_in_Windows(i + 1, 1),
                        XYA_value_in_Windows(i + 1, 2))
            gr.DrawLine(PenJadvalPlan,
                         XYA_value_in_Windows(i, 4),
                         XYA_value_in_Windows(i, 5),
                         XYA_value_in_Windows(i + 1, 4),
                         XYA_value_in_Windows(i + 1, 5))
            gr.DrawLine(PenAxPlan,
                         XYA_value_in_Windows(i, 7),
                         XYA_value_in_Windows(i, 8),
                         XYA_value_in_Windows(i + 1, 7),
                         XYA_value_in_Windows(i + 1, 8))
            gr.DrawLine(PenJadvalPlan,
                         XYA_value_in_Windows(i, 10),
                         XYA_value_in_Windows(i, 11),
                         XYA_value_in_Windows(i + 1, 10),
                         XYA_value_in_Windows(i + 1, 11))
            gr.DrawLine(PenRightPlan,
                         XYA_value_in_Windows(i, 13),
                         XYA_value_in_Windows(i, 14),
                         XYA_value_in_Windows(i + 1, 13),
                         XYA_value_in_Windows(i + 1, 14))
        Next

        ' The loop never reaches the last row, so that row's label is drawn here.
        If Plan.CheckBox1.Checked = True Then gr.DrawString(XYA_value_in_Windows(Number_of_kilometraj_and_intervals - 1, 0).ToString(),
                                                            New Font("Microsoft Sans Serif", 8),
                                                            StationTextPlanBrush,
                                                            XYA_value_in_Windows(Number_of_kilometraj_and_intervals - 1, 7),
                                                            XYA_value_in_Windows(Number_of_kilometraj_and_intervals - 1, 8))
        ' Releases the Graphics from CreateGraphics.
        gr.Dispose()
    End Sub
End Module
