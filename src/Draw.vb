''' <summary>
''' Draws a labelled cross-section as line segments on a picture box, once from CrossData onto
''' MainForm and once from Process_Result onto ResultForm, with the same geometry in both. Both
''' procedures index their table with the shared SelectedCrossStation, so setting it and then
''' calling either procedure shows that row. Each call first scans every row of its table for six
''' column maxima to fix a horizontal scale. It then walks outward from the box centre A, left
''' through B and L and right through C and R, building each point from the previous one. The
''' module-level pens and brushes supply the colours, with one set for each target form.
''' </summary>
Module Draw

    ''' <summary>
    ''' Row index used by both drawing procedures, on CrossData and on Process_Result alike. It is
    ''' not range-checked here, so it must be a valid row of whichever table is being drawn.
    ''' </summary>
    Public SelectedCrossStation As Integer = 0
    Public BackgroundCrossSection As Color = Color.Black
    ''' <summary>
    ''' The colours for Draw_CrossSection are 2-px pens for the segments, TextCrossSectionBrush for
    ''' the point letters and Text2CrossSectionBrush for the dimension text.
    ''' </summary>
    Public PenAxCrossSection As Pen = New Pen(Color.White, 2)
    Public PenAx2CrossSection As Pen = New Pen(Color.Gold, 2)
    Public PenPiadehroCrossSection As Pen = New Pen(Color.Cyan, 2)
    Public PenShibCrossSection As Pen = New Pen(Color.Green, 2)
    Public PenJadvalCrossSection As Pen = New Pen(Color.Red, 2)
    Public TextCrossSectionBrush As Brush = New SolidBrush(Color.HotPink)
    Public Text2CrossSectionBrush As Brush = New SolidBrush(Color.White)

    Public BackgroundResultCrossSection As Color = Color.Black
    ''' <summary>
    ''' This is a separate set for Draw_Result_CrossSection, so restyling one form leaves the other
    ''' unchanged; its defaults match the set above.
    ''' </summary>
    Public PenAxResultCrossSection As Pen = New Pen(Color.White, 2)
    Public PenAx2ResultCrossSection As Pen = New Pen(Color.Gold, 2)
    Public PenPiadehroResultCrossSection As Pen = New Pen(Color.Cyan, 2)
    Public PenShibResultCrossSection As Pen = New Pen(Color.Green, 2)
    Public PenJadvalResultCrossSection As Pen = New Pen(Color.Red, 2)
    Public TextResultCrossSectionBrush As Brush = New SolidBrush(Color.HotPink)
    Public Text2ResultCrossSectionBrush As Brush = New SolidBrush(Color.White)

    ''' <summary>
    ''' Draws the selected CrossData row on MainForm.PictureBox1. Horizontal distances use scale1
    ''' and vertical offsets use scale2, so the exaggeration option changes only heights. Columns 4,
    ''' 3 and 1 are laid out leftward and columns 7, 8 and 10 rightward. Columns 5 and 6 are
    ''' percentages turned into rises, and columns 2 and 9 are vertical offsets added directly.
    ''' </summary>
    Public Sub Draw_CrossSection()

        ' Refresh repaints the box immediately, clearing the previous drawing before the new lines
        ' go on top of it.
        MainForm.PictureBox1.Refresh()
        Dim gr As Graphics = MainForm.PictureBox1.CreateGraphics

        ' Point A sits at the box centre and both sides grow from it, so each side has half the
        ' width available.
        Dim x0 As Single = MainForm.PictureBox1.Width / 2
        Dim y0 As Single = MainForm.PictureBox1.Height / 2

        'Find The Bounds Of The XY Values
        Dim maxLH As Double = CrossData(0, 1)
        ' The maxima are taken over all rows, so the scale does not change when a different station
        ' is selected.
        Dim maxBL As Double = CrossData(0, 3)
        Dim maxAB As Double = CrossData(0, 4)
        Dim maxAC As Double = CrossData(0, 7)
        Dim maxCR As Double = CrossData(0, 8)
        Dim maxRH As Double = CrossData(0, 10)

        ' Each of these six loops scans one column. With a single row the range 1 To 0 is empty,
        ' and row 0 alone sets every maximum.
        For i As Integer = 1 To NumberOfCrossSection - 1

            If CrossData(i, 1) > maxLH Then maxLH = CrossData(i, 1)

        Next

        For i As Integer = 1 To NumberOfCrossSection - 1

            If CrossData(i, 3) > maxBL Then maxBL = CrossData(i, 3)

        Next

        For i As Integer = 1 To NumberOfCrossSection - 1

            If CrossData(i, 4) > maxAB Then maxAB = CrossData(i, 4)

        Next

        For i As Integer = 1 To NumberOfCrossSection - 1

            If CrossData(i, 7) > maxAC Then maxAC = CrossData(i, 7)

        Next

        For i As Integer = 1 To NumberOfCrossSection - 1

            If CrossData(i, 8) > maxCR Then maxCR = CrossData(i, 8)

        Next

        For i As Integer = 1 To NumberOfCrossSection - 1

            If CrossData(i, 10) > maxRH Then maxRH = CrossData(i, 10)

        Next

        ' Each term may come from a different row, so a sum can exceed any single station's width.
        Dim maxRight As Double = maxAC + maxCR + maxRH

        Dim maxLeft As Double = maxLH + maxBL + maxAB

        Dim maxEnd As Double

        ' The wider side sets the scale. For example, maxLeft 18 and maxRight 22 give maxEnd 22.
        If maxRight >= maxLeft Then maxEnd = maxRight Else maxEnd = maxLeft

        'Get The Drawing Scale Factor

        'Scale Limited By Form Width And Height
        Dim scale1 As Double = MainForm.PictureBox1.Width / 2 / maxEnd / 1.001
        Dim scale2 As Double

        ' When RadioButton1 is unchecked, vertical offsets are drawn ten times larger than
        ' horizontal ones; when it is checked, both axes share one scale.
        If MainForm.RadioButton1.Checked = True Then scale2 = scale1 Else scale2 = scale1 * 10

        ' Each letter is placed 10 px below its point so it does not sit on the line.
        gr.DrawString("A", New Font("Microsoft Sans Serif", 9), TextCrossSectionBrush, x0, y0 + 10)

        'Center Line
        Dim xAB As Single = x0 - (CrossData(SelectedCrossStation, 4) * scale1)
        ' B lies left of A by column 4 and rises by column 4 times column 5 read as a percentage,
        ' hence the 0.01. With x0 400, y0 300, column 4 = 3.5, column 5 = 2 and scale1 = scale2 =
        ' 20: xAB = 330 and yAB = 300 - 3.5 × 0.02 × 20 = 298.6, or 286 with the tenfold option. A
        ' negative percentage puts B below A.
        Dim yAB As Single = y0 - (CrossData(SelectedCrossStation, 4) * (CrossData(SelectedCrossStation, 5) * 0.01) * scale2)
        gr.DrawLine(PenAxCrossSection, x0, y0, xAB, yAB)

        gr.DrawString("B", New Font("Microsoft Sans Serif", 9), TextCrossSectionBrush, xAB, yAB + 10)

        Dim xJB As Single = xAB
        ' This vertical stub of 0.5 units above B uses scale1, not scale2, so its length stays the
        ' same when the exaggeration option changes.
        Dim yJB As Single = yAB - (0.5 * scale1)
        gr.DrawLine(PenJadvalCrossSection, xAB, yAB, xJB, yJB)

        'Surface Left
        Dim xBL As Single = xAB - (CrossData(SelectedCrossStation, 3) * scale1)
        ' L reuses column 5, so A, B and L fall on one straight slope; the B-to-L run is column 3.
        Dim yBL As Single = yAB - (CrossData(SelectedCrossStation, 3) * (CrossData(SelectedCrossStation, 5) * 0.01) * scale2)
        gr.DrawLine(PenPiadehroCrossSection, xAB, yAB, xBL, yBL)

        gr.DrawString("L", New Font("Microsoft Sans Serif", 9), TextCrossSectionBrush, xBL, yBL + 10)

        'Next
        Dim xLL1 As Single = xBL - (CrossData(SelectedCrossStation, 1) * scale1)
        ' The outermost left segment moves by column 2 directly, not by a percentage. Positive
        ' values are added to screen Y and so go downward.
        Dim yLL1 As Single = yBL + (CrossData(SelectedCrossStation, 2) * scale2)
        gr.DrawLine(PenShibCrossSection, xBL, yBL, xLL1, yLL1)


        '*******************************************************************************************************************************'


        'Center Line
        Dim xAC As Single = x0 + (CrossData(SelectedCrossStation, 7) * scale1)
        ' The right side mirrors the left: C lies right of A by column 7 and rises by column 6 as
        ' a percentage, so the two sides may slope differently.
        Dim yAC As Single = y0 - (CrossData(SelectedCrossStation, 7) * (CrossData(SelectedCrossStation, 6) * 0.01) * scale2)
        gr.DrawLine(PenAx2CrossSection, x0, y0, xAC, yAC)

        gr.DrawString("C", New Font("Microsoft Sans Serif", 9), TextCrossSectionBrush, xAC, yAC + 10)

        Dim xJC As Single = xAC
        ' This is the same fixed-length stub as at B.
        Dim yJC As Single = yAC - (0.5 * scale1)
        gr.DrawLine(PenJadvalCrossSection, xAC, yAC, xJC, yJC)

        'Surface Right
        Dim xCR As Single = xAC + (CrossData(SelectedCrossStation, 8) * scale1)
        ' R keeps C's column-6 slope over the column-8 run, so A, C and R are collinear.
        Dim yCR As Single = yAC - (CrossData(SelectedCrossStation, 8) * (CrossData(SelectedCrossStation, 6) * 0.01) * scale2)
        gr.DrawLine(PenPiadehroCrossSection, xAC, yAC, xCR, yCR)

        gr.DrawString("R", New Font("Microsoft Sans Serif", 9), TextCrossSectionBrush, xCR, yCR + 10)

        'Next
        Dim xRL2 As Single = xCR + (CrossData(SelectedCrossStation, 10) * scale1)
        ' Column 9 is added directly, like column 2 on the left, over a horizontal run of column
        ' 10.
        Dim yRL2 As Single = yCR + (CrossData(SelectedCrossStation, 9) * scale2)
        gr.DrawLine(PenShibCrossSection, xCR, yCR, xRL2, yRL2)

        ' The left-side text is anchored at the midpoint of A and L and stacked at -40, +30, +60
        ' and +90 px so the four lines do not overlap. Format "f" prints fixed-point numbers.
        gr.DrawString(Format(CrossData(SelectedCrossStation, 5), "f") + " %",
                                                                New Font("Microsoft Sans Serif", 9),
                                                                Text2CrossSectionBrush,
                                                                (x0 + xBL) / 2, (y0 + yBL) / 2 - 40)
        gr.DrawString("AB = " + Format(CrossData(SelectedCrossStation, 4), "f") + " m",
                                                                New Font("Microsoft Sans Serif", 9),
                                                                Text2CrossSectionBrush,
                                                                (x0 + xBL) / 2, (y0 + yBL) / 2 + 30)
        gr.DrawString("BL = " + Format(CrossData(SelectedCrossStation, 3), "f") + " m",
                                                               New Font("Microsoft Sans Serif", 9),
                                                               Text2CrossSectionBrush,
                                                               (x0 + xBL) / 2, (y0 + yBL) / 2 + 60)

        ' AL is the total left run from A to L; for example, 3.5 + 7 prints as AL = 10.50 m.
        Dim AL As Double = CrossData(SelectedCrossStation, 4) + CrossData(SelectedCrossStation, 3)
        gr.DrawString("AL = " + Format(AL, "f") + " m",
                                                               New Font("Microsoft Sans Serif", 9),
                                                               Text2CrossSectionBrush,
                                                               (x0 + xBL) / 2, (y0 + yBL) / 2 + 90)

        ' The right-side text uses the midpoint of A and R with the same vertical offsets as the
        ' left side.
        gr.DrawString(Format(CrossData(SelectedCrossStation, 6), "f") + " %",
                                                                New Font("Microsoft Sans Serif", 9),
                                                                Text2CrossSectionBrush,
                                                                (x0 + xCR) / 2, (y0 + yCR) / 2 - 40)
        gr.DrawString("AC = " + Format(CrossData(SelectedCrossStation, 7), "f") + " m",
                                                                New Font("Microsoft Sans Serif", 9),
                                                                Text2CrossSectionBrush,
                                                                (x0 + xCR) / 2, (y0 + yCR) / 2 + 30)
        gr.DrawString("CR = " + Format(CrossData(SelectedCrossStation, 8), "f") + " m",
                                                               New Font("Microsoft Sans Serif", 9),
                                                               Text2CrossSectionBrush,
                                                               (x0 + xCR) / 2, (y0 + yCR) / 2 + 60)

        ' AR is the total right run from A to R, column 7 plus column 8.
        Dim AR As Double = CrossData(SelectedCrossStation, 7) + CrossData(SelectedCrossStation, 8)
        gr.DrawString("AR = " + Format(AR, "f") + " m",
                                                               New Font("Microsoft Sans Serif", 9),
                                                               Text2CrossSectionBrush,
                                                               (x0 + xCR) / 2, (y0 + yCR) / 2 + 90)
        ' Releases the Graphics obtained from CreateGraphics; gr must not be used after this.
        gr.Dispose()
    End Sub

    ''' <summary>
    ''' Produces the same drawing as Draw_CrossSection, but over Process_Result rows up to
    ''' Number_of_kilometraj_and_intervals, on ResultForm, with the Result pens and brushes. A
    ''' geometry change made in one procedure needs the same change in the other to keep the two
    ''' views alike.
    ''' </summary>
    Public Sub Draw_Result_CrossSection()

        ResultForm.PictureBox1.Refresh()
        Dim gr As Graphics = ResultForm.PictureBox1.CreateGraphics

        Dim x0 As Single = ResultForm.PictureBox1.Width / 2
        Dim y0 As Single = ResultForm.PictureBox1.Height / 2

        'Find The Bounds Of The XY Values
        Dim maxLH As Double = Process_Result(0, 1)
        Dim maxBL As Double = Process_Result(0, 3)
        Dim maxAB As Double = Process_Result(0, 4)
        Dim maxAC As Double = Process_Result(0, 7)
        Dim maxCR As Double = Process_Result(0, 8)
        Dim maxRH As Double = Process_Result(0, 10)

        ' The maxima cover every Process_Result row, so the scale holds steady while the selection
        ' changes; with one row these loops do nothing.
        For i As Integer = 1 To Number_of_kilometraj_and_intervals - 1

            If Process_Result(i, 1) > maxLH Then maxLH = Process_Result(i, 1)

        Next

        For i As Integer = 1 To Number_of_kilometraj_and_intervals - 1

            If Process_Result(i, 3) > maxBL Then maxBL = Process_Result(i, 3)

        Next

        For i As Integer = 1 To Number_of_kilometraj_and_intervals - 1

            If Process_Result(i, 4) > maxAB Then maxAB = Process_Result(i, 4)

        Next

        For i As Integer = 1 To Number_of_kilometraj_and_intervals - 1

            If Process_Result(i, 7) > maxAC Then maxAC = Process_Result(i, 7)

        Next

        For i As Integer = 1 To Number_of_kilometraj_and_intervals - 1

            If Process_Result(i, 8) > maxCR Then maxCR = Process_Result(i, 8)

        Next

        For i As Integer = 1 To Number_of_kilometraj_and_intervals - 1

            If Process_Result(i, 10) > maxRH Then maxRH = Process_Result(i, 10)

        Next

        Dim maxRight As Double = maxAC + maxCR + maxRH

        Dim maxLeft As Double = maxLH + maxBL + maxAB

        Dim maxEnd As Double

        If maxRight >= maxLeft Then maxEnd = maxRight Else maxEnd = maxLeft

        'Get The Drawing Scale Factor

        'Scale Limited By Form Width And Height
        Dim scale1 As Double = ResultForm.PictureBox1.Width / 2 / maxEnd / 1.001
        Dim scale2 As Double

        ' ResultForm has its own RadioButton1, so the exaggeration is chosen separately on each
        ' form.
        If ResultForm.RadioButton1.Checked = True Then scale2 = scale1 Else scale2 = scale1 * 10

        gr.DrawString("A", New Font("Microsoft Sans Serif", 9), TextResultCrossSectionBrush, x0, y0 + 10)

        'Center Line
        Dim xAB As Single = x0 - (Process_Result(SelectedCrossStation, 4) * scale1)
        ' Same rise rule as the MainForm view: column 4 times column 5 percent times scale2.
        Dim yAB As Single = y0 - (Process_Result(SelectedCrossStation, 4) * (Process_Result(SelectedCrossStation, 5) * 0.01) * scale2)
        gr.DrawLine(PenAxResultCrossSection, x0, y0, xAB, yAB)

        gr.DrawString("B", New Font("Microsoft Sans Serif", 9), TextResultCrossSectionBrush, xAB, yAB + 10)

        Dim xJB As Single = xAB
        ' This stub uses scale1, so it is unaffected by the exaggeration option.
        Dim yJB As Single = yAB - (0.5 * scale1)
        gr.DrawLine(PenJadvalResultCrossSection, xAB, yAB, xJB, yJB)

        'Surface Left
        Dim xBL As Single = xAB - (Process_Result(SelectedCrossStation, 3) * scale1)
        Dim yBL As Single = yAB - (Process_Result(SelectedCrossStation, 3) * (Process_Result(SelectedCrossStation, 5) * 0.01) * scale2)
        gr.DrawLine(PenPiadehroResultCrossSection, xAB, yAB, xBL, yBL)

        gr.DrawString("L", New Font("Microsoft Sans Serif", 9), TextResultCrossSectionBrush, xBL, yBL + 10)

        'Next
        Dim xLL1 As Single = xBL - (Process_Result(SelectedCrossStation, 1) * scale1)
        ' Column 2 is added directly, so positive values go downward.
        Dim yLL1 As Single = yBL + (Process_Result(SelectedCrossStation, 2) * scale2)
        gr.DrawLine(PenShibResultCrossSection, xBL, yBL, xLL1, yLL1)


        '*******************************************************************************************************************************'


        'Center Line
        Dim xAC As Single = x0 + (Process_Result(SelectedCrossStation, 7) * scale1)
        ' The right side uses column 6 as its own percentage.
        Dim yAC As Single = y0 - (Process_Result(SelectedCrossStation, 7) * (Process_Result(SelectedCrossStation, 6) * 0.01) * scale2)
        gr.DrawLine(PenAx2ResultCrossSection, x0, y0, xAC, yAC)

        gr.DrawString("C", New Font("Microsoft Sans Serif", 9), TextResultCrossSectionBrush, xAC, yAC + 10)

        Dim xJC As Single = xAC
        Dim yJC As Single = yAC - (0.5 * scale1)
        gr.DrawLine(PenJadvalResultCrossSection, xAC, yAC, xJC, yJC)

        'Surface Right
        Dim xCR As Single = xAC + (Process_Result(SelectedCrossStation, 8) * scale1)
        Dim yCR As Single = yAC - (Process_Result(SelectedCrossStation, 8) * (Process_Result(SelectedCrossStation, 6) * 0.01) * scale2)
        gr.DrawLine(PenPiadehroResultCrossSection, xAC, yAC, xCR, yCR)

        gr.DrawString("R", New Font("Microsoft Sans Serif", 9), TextResultCrossSectionBrush, xCR, yCR + 10)

        'Next
        Dim xRL2 As Single = xCR + (Process_Result(SelectedCrossStation, 10) * scale1)
        ' Column 9 is added directly, like column 2.
        Dim yRL2 As Single = yCR + (Process_Result(SelectedCrossStation, 9) * scale2)
        gr.DrawLine(PenShibResultCrossSection, xCR, yCR, xRL2, yRL2)

        ' The text is stacked around the A–L midpoint with the same offsets as on MainForm.
        gr.DrawString(Format(Process_Result(SelectedCrossStation, 5), "f") + " %",
                                                                New Font("Microsoft Sans Serif", 9),
                                                                Text2ResultCrossSectionBrush,
                                                                (x0 + xBL) / 2, (y0 + yBL) / 2 - 40)
        gr.DrawString("AB = " + Format(Process_Result(SelectedCrossStation, 4), "f") + " m",
                                                                New Font("Microsoft Sans Serif", 9),
                                                                Text2ResultCrossSectionBrush,
                                                                (x0 + xBL) / 2, (y0 + yBL) / 2 + 30)
        gr.DrawString("BL = " + Format(Process_Result(SelectedCrossStation, 3), "f") + " m",
                                                               New Font("Microsoft Sans Serif", 9),
                                                               Text2ResultCrossSectionBrush,
                                                               (x0 + xBL) / 2, (y0 + yBL) / 2 + 60)

        ' AL is column 4 plus column 3.
        Dim AL As Double = Process_Result(SelectedCrossStation, 4) + Process_Result(SelectedCrossStation, 3)
        gr.DrawString("AL = " + Format(AL, "f") + " m",
                                                               New Font("Microsoft Sans Serif", 9),
                                                               Text2ResultCrossSectionBrush,
                                                               (x0 + xBL) / 2, (y0 + yBL) / 2 + 90)

        gr.DrawString(Format(Process_Result(SelectedCrossStation, 6), "f") + " %",
                                                                New Font("Microsoft Sans Serif", 9),
                                                                Text2ResultCrossSectionBrush,
                                                                (x0 + xCR) / 2, (y0 + yCR) / 2 - 40)
        gr.DrawString("AC = " + Format(Process_Result(SelectedCrossStation, 7), "f") + " m",
                                                                New Font("Microsoft Sans Serif", 9),
                                                                Text2ResultCrossSectionBrush,
                                                                (x0 + xCR) / 2, (y0 + yCR) / 2 + 30)
        gr.DrawString("CR = " + Format(Process_Result(SelectedCrossStation, 8), "f") + " m",
                                                               New Font("Microsoft Sans Serif", 9),
                                                               Text2ResultCrossSectionBrush,
                                                               (x0 + xCR) / 2, (y0 + yCR) / 2 + 60)

        ' AR is column 7 plus column 8.
        Dim AR As Double = Process_Result(SelectedCrossStation, 7) + Process_Result(SelectedCrossStation, 8)
        gr.DrawString("AR = " + Format(AR, "f") + " m",
                                                               New Font("Microsoft Sans Serif", 9),
                                                               Text2ResultCrossSectionBrush,
                                                               (x0 + xCR) / 2, (y0 + yCR) / 2 + 90)

        ' Releases the Graphics from CreateGraphics.
        gr.Dispose()
    End Sub

End Module
