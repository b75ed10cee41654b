''' <summary>
''' Draws a longitudinal profile of the stations in Process.Station_Coordinate onto
''' ProfileForm.PictureBox1. It uses module-level zoom, pan, pens, brushes and colour that other
''' code can change before a redraw. DrawLongProfile finds the station and elevation extents and
''' fits them into the picture box. It then converts every station to screen points and draws
''' segments between consecutive stations, a vertical grid line and labels. ProfileForm's checkboxes
''' choose which extra lines and labels appear. Drawing goes through CreateGraphics after Refresh,
''' so the picture does not survive a repaint and DrawLongProfile must be called again.
''' </summary>
Module DrawProfile
    ''' <summary>
    ''' zoomProfile multiplies the fitted scale, so 1 shows the fitted view. PanXProfile and
    ''' PanYProfile are pixel offsets added to the picture box centre.
    ''' </summary>
    Public zoomProfile As Single = 1
    Public PanXProfile As Single = 0
    Public PanYProfile As Single = 0

    Public tarsime_Avaliyeh As Boolean = False 'برای مشخص کردن نمایش پروفیل ترسیمی یا اولیه

    Public PenAxProfile As New Pen(Color.White, 1)
    Public PenLeftProfile As New Pen(Color.Cyan, 1)
    Public PenRightProfile As New Pen(Color.Gold, 1)
    Public PenGridProfile As New Pen(Color.Gray, 1)

    Public StationTextProfileBrush As Brush = New SolidBrush(Color.White)
    Public ElevationTextProfileBrush As Brush = New SolidBrush(Color.HotPink)

    Public BackgroundProfile As Color = Color.Black

    Public Sub DrawLongProfile()
        ' Refresh clears the previous drawing before a new Graphics is taken from the box.
        ProfileForm.PictureBox1.Refresh()
        Dim g As Graphics
        g = ProfileForm.PictureBox1.CreateGraphics

        Dim MidX As Single = ProfileForm.PictureBox1.Width / 2
        Dim MidY As Single = ProfileForm.PictureBox1.Height / 2

        MidX += PanXProfile
        MidY += PanYProfile

        Dim Pointpro(,) As Single
        Dim ScaleHorisontal, ScaleVertical As Double


        ' The horizontal range comes from the first and last rows of column 0, so stations are
        ' expected in ascending order. Elevations are scanned in columns 3, 9 and 15 so all three
        ' drawn lines fit vertically.
        Dim MaxStationX As Double = Process.Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 0)
        Dim MinStationX As Double = Process.Station_Coordinate(0, 0)
        Dim MaxElevationY As Double = Process.Station_Coordinate(0, 3)
        Dim MinElevationY As Double = Process.Station_Coordinate(0, 3)
        For i As Integer = 0 To Number_of_kilometraj_and_intervals - 1
            If Process.Station_Coordinate(i, 3) > MaxElevationY Then
                MaxElevationY = Process.Station_Coordinate(i, 3)
            End If
            If Process.Station_Coordinate(i, 9) > MaxElevationY Then
                MaxElevationY = Process.Station_Coordinate(i, 9)
            End If
            If Process.Station_Coordinate(i, 15) > MaxElevationY Then
                MaxElevationY = Process.Station_Coordinate(i, 15)
            End If
        Next
        For i As Integer = 0 To Number_of_kilometraj_and_intervals - 1
            If Process.Station_Coordinate(i, 3) < MinElevationY Then
                MinElevationY = Process.Station_Coordinate(i, 3)
            End If
            If Process.Station_Coordinate(i, 9) < MinElevationY Then
                MinElevationY = Process.Station_Coordinate(i, 9)
            End If
            If Process.Station_Coordinate(i, 15) < MinElevationY Then
                MinElevationY = Process.Station_Coordinate(i, 15)
            End If
        Next


        Dim MaxWidthX = MaxStationX - MinStationX
        Dim MaxHeightY = MaxElevationY - MinElevationY

        Dim MidStationX, MidElevationY As Single
        MidStationX = MaxWidthX / 2 + MinStationX
        MidElevationY = MaxHeightY / 2 + MinElevationY

        ' Example: a box 1100 px wide with stations 0 to 1000 gives 1100 / 1000 / 1.1 = 1.0 px per
        ' unit, leaving a 10% margin. If all elevations are equal, MaxHeightY is 0 and
        ' ScaleVertical becomes infinity, so the horizontal scale is chosen.
        ScaleHorisontal = ProfileForm.PictureBox1.Width / MaxWidthX / 1.1
        ScaleVertical = ProfileForm.PictureBox1.Height / MaxHeightY / 1.1

        Dim finalZoom As Double
        If ScaleHorisontal <= ScaleVertical Then
            finalZoom = ScaleHorisontal
        Else
            finalZoom = ScaleVertical
        End If

        finalZoom *= zoomProfile 'Finally we multiply  final Zoom to user zoom

        Dim finalZoomVertical As Double
        ' When the vertical scale was the smaller one, the elevation range spans ten times Height
        ' / 1.1 pixels, about nine box heights, at zoomProfile 1.
        finalZoomVertical = finalZoom * 10 ' در قسمت قایم زوم را 10 برابر میکنیم تا پروفیل طولی را ضخیمتر دیده شود

        ' Pointpro columns: 0 is screen x, and 1, 2 and 3 are screen y for elevation columns 3, 9
        ' and 15. Column 4 is the baseline y at the minimum elevation.
        ReDim Pointpro(Number_of_kilometraj_and_intervals, 6)
        For j As Integer = 0 To Number_of_kilometraj_and_intervals - 1
            Pointpro(j, 0) = MidX + (Process.Station_Coordinate(j, 0) - MidStationX) * finalZoom
            ' Pixel y grows downward, so the elevation offset is subtracted to draw higher ground
            ' higher.
            Pointpro(j, 1) = MidY - (Process.Station_Coordinate(j, 3) - MidElevationY) * finalZoomVertical
            Pointpro(j, 2) = MidY - (Process.Station_Coordinate(j, 9) - MidElevationY) * finalZoomVertical
            Pointpro(j, 3) = MidY - (Process.Station_Coordinate(j, 15) - MidElevationY) * finalZoomVertical
            Pointpro(j, 4) = MidY - (MinElevationY - MidElevationY) * finalZoomVertical
        Next

        ' Each pass draws the segment from station i to i + 1, so the loop stops one short. The
        ' last station's grid line and labels are drawn after the loop.
        For i As Integer = 0 To Number_of_kilometraj_and_intervals - 2
            ' The column 9 line is always drawn. CheckBox1 adds column 15 with the right pen, and
            ' CheckBox2 adds column 3 with the left pen.
            g.DrawLine(PenAxProfile, Pointpro(i, 0), Pointpro(i, 2), Pointpro(i + 1, 0), Pointpro(i + 1, 2))

            If ProfileForm.CheckBox1.Checked Then
                g.DrawLine(PenRightProfile, Pointpro(i, 0), Pointpro(i, 3), Pointpro(i + 1, 0), Pointpro(i + 1, 3))
            End If
            If ProfileForm.CheckBox2.Checked Then
                g.DrawLine(PenLeftProfile, Pointpro(i, 0), Pointpro(i, 1), Pointpro(i + 1, 0), Pointpro(i + 1, 1))
            End If

            ' Vertical grid line from the baseline up to the column 9 point.
            g.DrawLine(PenGridProfile, Pointpro(i, 0), Pointpro(i, 4), Pointpro(i, 0), Pointpro(i, 2)) 'Mesh Top 

            ' The "f" format shows the column 9 elevation with two decimals, followed by the
            ' station, placed at the column 9 point.
            If ProfileForm.CheckBox3.Checked Then g.DrawString(Format(Process.Station_Coordinate(i, 9), "f") & vbNewLine & "St= " & Process.Station_Coordinate(i, 0).ToString, New Font("Microsoft Sans Serif", 9), ElevationTextProfileBrush, Pointpro(i, 0), Pointpro(i, 2))

            g.DrawString(Process.Station_Coordinate(i, 0).ToString, New Font("Microsoft Sans Serif", 8), StationTextProfileBrush, Pointpro(i, 0), Pointpro(i, 4))

        Next i

        ' Repeats the grid line and labels for the last station, which the loop skipped.
        g.DrawLine(PenGridProfile, Pointpro(Number_of_kilometraj_and_intervals - 1, 0), Pointpro(Number_of_kilometraj_and_intervals - 1, 4), Pointpro(Number_of_kilometraj_and_intervals - 1, 0), Pointpro(Number_of_kilometraj_and_intervals - 1, 2)) 'Mesh Top 

        If ProfileForm.CheckBox3.Checked Then g.DrawString(Format(Process.Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 9), "f") & vbNewLine & "St= " & Process.Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 0).ToString, New Font("Microsoft Sans Serif", 9), ElevationTextProfileBrush, Pointpro(Number_of_kilometraj_and_intervals - 1, 0), Pointpro(Number_of_kilometraj_and_intervals - 1, 2))
        g.DrawString(Process.Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 0).ToString, New Font("Microsoft Sans Serif", 8), StationTextProfileBrush, Pointpro(Number_of_kilometraj_and_intervals - 1, 0), Pointpro(Number_of_kilometraj_and_intervals - 1, 4))
        g.Dispose()
    End Sub

End Module
