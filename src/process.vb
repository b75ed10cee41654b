Module process
    ' Computes every station; IntervalForm sets Interval and runs Process_Run.
    Public Long_Cross(,) As Double                                  ' Longitudinal and Cross Sections merged together in one matrix 
    Public Long_Cross_Summary(,) As Double                          ' Already Merged Long and Cross into 1 Array of Statio , Xc , Yc , Zc , X , Y , Z , 1 (Marks the Station from Longitudinal ), 0 - Other Longitduinal, 0, 0, 0, 0
    Public Long_Cross_Summary_Sorted(,) As Double                   ' Already Sorted 
    Public Long_Cross_Summary_Sorted_and_Intervals(,) As Double     ' Added all existing intervals
    Public Long_Cross_Summary_Sorted_and_Intervals_Summary(,) As Double
    Public Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(,) As Double
    ''' <summary>
    ''' Row count of the final sorted array, Process_Result and Station_Coordinate.
    ''' </summary>
    Public Number_of_kilometraj_and_intervals As Integer

    ''' <summary>
    ''' Same 15 columns and row order as Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted,
    ''' taken after both interpolation passes.
    ''' </summary>
    Public Process_Result(,) As Double
    ''' <summary>
    ''' Columns: 0 chainage; 1-3 outer and 4-6 inner point on the minus-π/2 side; 7-9 centreline;
    ''' 10-12 inner and 13-15 outer point on the plus-π/2 side.
    ''' </summary>
    Public Station_Coordinate(,) As Double

    ''' <summary>
    ''' SameCounter counts cross rows merged into a longitudinal row, NonSameCounter counts cross
    ''' rows appended, and NonSameCounter2 counts stations added.
    ''' </summary>
    Public SameCounter As Integer
    Public NonSameCounter As Integer
    Public NonSameCounter2 As Integer
    Public Long_Cross_Nsection(,) As Double
    ''' <summary>
    ''' Must be set before Process_Run. Every added station chainage is a whole multiple of it.
    ''' </summary>
    Public Interval As Double
    ''' <summary>
    ''' Reads Load.Long_stxyz, Load.CrossData, their counts and Interval. It rebuilds every module
    ''' array on each call and leaves the results in Process_Result and Station_Coordinate, with
    ''' rows in ascending chainage.
    ''' </summary>
    Public Sub Process_Run()
        ' Matrix contains following data for points :  
        ' Chainage (KM),
        ' Existing Longitudinal Profile shotpoint number , 
        ' Existing Longitudinal profile - Chainage (KM), 
        ' Existing Longitudinal Profile  X = Copy from CAD,  Y = Copy from CAD,   
        ' Existing Ground Level = Copy from CAD, 
        ' Chainage Interval = blank, 
        ' Existing Cross Profile Chainage (KM) = Same as in CAD = Chainage (+ X from Cross section. ex. 68,936,73+(-8.75)= 68,928 or 68,936 or 68,936+10 = 68,946), 
        ' Existing Cross Profile shot point number = Starting from 1..2..3 for each Cross Profile, 
        ' Existing Cross Profile X, 0 , Copy, 
        ' Existing Cross Profile Y, 0 Copy (Should be around Longitudinal Pr..X=005.0+009.4=0014.4=End), 
        ' Existing Cross Profile  LEVEL (Z),  Copy Same line.

        SameCounter = 0
        ' Reset so a repeated run does not add to the previous counts. NonSameCounter2 is reset
        ' just before its own loop.
        NonSameCounter = 0

        ' Sized for the case where no chainage matches. Rows beyond NumberOfLongPoint +
        ' NonSameCounter stay zero and are dropped by the copy into Long_Cross_Summary.
        ReDim Long_Cross(Load.NumberOfLongPoint + Load.NumberOfCrossSection - 1, 14)

        For i = 0 To Load.NumberOfLongPoint - 1
            Long_Cross(i, 0) = Load.Long_stxyz(i, 0)                              ' Chainage ( in meters)
            Long_Cross(i, 11) = 1                                               ' # 1 will mark the Longitudinal Points 
            Long_Cross(i, 12) = Load.Long_stxyz(i, 1)                             ' Values are X, Y and Z 
            Long_Cross(i, 13) = Load.Long_stxyz(i, 2)
            Long_Cross(i, 14) = Load.Long_stxyz(i, 3)
        Next

        ' Finding the Common Values in Long and cross, if they have same ground level then the cross value would not replace the Longitudinal value 
        Dim Same(Load.NumberOfCrossSection - 1) As Integer
        ' Matched_Row is read only when Same(i) was set in the same pass of i, so it never carries
        ' over from an earlier cross row. Appended_Row starts at the last longitudinal row, so the
        ' first appended cross row lands at index NumberOfLongPoint and the appended rows stay
        ' contiguous.
        Dim Matched_Row As Integer = 0
        Dim Appended_Row As Integer = Load.NumberOfLongPoint - 1
        For i As Integer = 0 To Load.NumberOfCrossSection - 1
            For j As Integer = 0 To Load.NumberOfLongPoint - 1
                ' This is an exact Double equality on chainage. If several longitudinal rows share
                ' the chainage, Matched_Row ends at the last of them. A matched cross row fills
                ' columns 1-10 of that longitudinal row and leaves its X, Y, Z in columns 12-14
                ' untouched.
                If Load.CrossData(i, 0) = Long_Cross(j, 0) Then
                    Same(i) = 3
                    Matched_Row = j
                End If
            Next

            If Same(i) = 3 Then
                Long_Cross(Matched_Row, 1) = Load.CrossData(i, 1)                              ' Existing Longitudinal Profile shotpoint number (0, 1 , 2 ,3 ... number)
                Long_Cross(Matched_Row, 2) = Load.CrossData(i, 2)                              ' Existing Longitudinal profile - Chainage (KM)
                Long_Cross(Matched_Row, 3) = Load.CrossData(i, 3)                              ' Existing Longitudinal Profile  X = Copy from CAD 
                Long_Cross(Matched_Row, 4) = Load.CrossData(i, 4)                              ' Existing Longitudinal Profile  Y = Copy from CAD
                Long_Cross(Matched_Row, 5) = Load.CrossData(i, 5)                              ' Existing Ground Level = Copy from CAD
                Long_Cross(Matched_Row, 6) = Load.CrossData(i, 6)                              ' Chainage Interval = blank
                Long_Cross(Matched_Row, 7) = Load.CrossData(i, 7)                              ' Existing Cross Profile Chainage (KM) =
                Long_Cross(Matched_Row, 8) = Load.CrossData(i, 8)                              ' Existing Cross Profile shot point number =
                Long_Cross(Matched_Row, 9) = Load.CrossData(i, 9)                              ' Existing Cross Profile X
                Long_Cross(Matched_Row, 10) = Load.CrossData(i, 10)                             ' Existing Cross Profile Y
                Long_Cross(Matched_Row, 11) = 3                                               ' Get a Number in 11th column "3" if two points have same coordinates
                SameCounter = SameCounter + 1
            Else
                NonSameCounter = NonSameCounter + 1
                Appended_Row = Appended_Row + 1  ' Counting the Rows in the Cross data - in Array "Long_Cross" we would insert the cross here after last row of longitudinal 
                Long_Cross(Appended_Row, 0) = Load.CrossData(i, 0)      ' Chainage ( in meters) = 0 , Array is Dimmed 
                Long_Cross(Appended_Row, 1) = Load.CrossData(i, 1)      ' Existing Longitudinal Profile shotpoint number (0, 1 , 2 ,3 ... number)
                Long_Cross(Appended_Row, 2) = Load.CrossData(i, 2)      ' Existing Longitudinal profile - Chainage (KM)
                Long_Cross(Appended_Row, 3) = Load.CrossData(i, 3)      ' Existing Longitudinal Profile  X = Copy from CAD 
                Long_Cross(Appended_Row, 4) = Load.CrossData(i, 4)      ' Existing Longitudinal Profile  Y = Copy from CAD
                Long_Cross(Appended_Row, 5) = Load.CrossData(i, 5)      ' Existing Ground Level = Copy from CAD
                Long_Cross(Appended_Row, 6) = Load.CrossData(i, 6)      ' Chainage Interval = blank
                Long_Cross(Appended_Row, 7) = Load.CrossData(i, 7)      ' Existing Cross Profile Chainage (KM) =
                Long_Cross(Appended_Row, 8) = Load.CrossData(i, 8)      ' Existing Cross Profile shot point number =
                Long_Cross(Appended_Row, 9) = Load.CrossData(i, 9)      ' Existing Cross Profile X
                Long_Cross(Appended_Row, 10) = Load.CrossData(i, 10)    ' Existing Cross Profile Y
                Long_Cross(Appended_Row, 11) = 2                        ' Get a Number in 11th column "2" if two points have non same coordinates
            End If
        Next

        ' Creating a new Array that would merge Long and Cross sections in one having the same number of Rows as Long and Cross together ignoring 
        ' points in the cross that have exactly same Chainages as exist in the Longitudinal Section
        ReDim Long_Cross_Summary(Load.NumberOfLongPoint + NonSameCounter - 1, 14)
        ' Copying a prefix is enough because the longitudinal rows and the appended cross rows are
        ' contiguous from index 0.
        For i As Integer = 0 To Load.NumberOfLongPoint + NonSameCounter - 1
            Long_Cross_Summary(i, 0) = Long_Cross(i, 0)
            Long_Cross_Summary(i, 1) = Long_Cross(i, 1)
            Long_Cross_Summary(i, 2) = Long_Cross(i, 2)
            Long_Cross_Summary(i, 3) = Long_Cross(i, 3)
            Long_Cross_Summary(i, 4) = Long_Cross(i, 4)
            Long_Cross_Summary(i, 5) = Long_Cross(i, 5)
            Long_Cross_Summary(i, 6) = Long_Cross(i, 6)
            Long_Cross_Summary(i, 7) = Long_Cross(i, 7)
            Long_Cross_Summary(i, 8) = Long_Cross(i, 8)
            Long_Cross_Summary(i, 9) = Long_Cross(i, 9)
            Long_Cross_Summary(i, 10) = Long_Cross(i, 10)
            Long_Cross_Summary(i, 11) = Long_Cross(i, 11)
            Long_Cross_Summary(i, 12) = Long_Cross(i, 12)
            Long_Cross_Summary(i, 13) = Long_Cross(i, 13)
            Long_Cross_Summary(i, 14) = Long_Cross(i, 14)
        Next

        ' Sorting all related data (taken from one matrix to another by the value of Chainage of Longitudinal Section equal to chainage of Cross Section)
        ' In The column 0 (Chainage (KM)) it is in decimals,
        ' I need sort all the data and values by the Chainage and do calculations to make 
        ' possible to make calculations for sections including the nearest to 25 m interval existing 

        Dim HelperArray(Load.NumberOfLongPoint + NonSameCounter - 1) As Double
        For i0 As Integer = 0 To HelperArray.Count - 1
            HelperArray(i0) = Long_Cross_Summary(i0, 0)
        Next

        ' Only the chainages are sorted, ascending. The full rows are then rebuilt by matching
        ' each sorted value back to its row.
        Array.Sort(HelperArray)
        ReDim Long_Cross_Summary_Sorted(HelperArray.Count - 1, 14)

        For i0 As Integer = 0 To HelperArray.Count - 1
            For j0 As Integer = 0 To HelperArray.Count - 1

                ' There is no Exit For here. When chainages repeat, every sorted slot holding that
                ' value receives the data of the last matching row.
                If HelperArray(i0) = Long_Cross_Summary(j0, 0) Then
                    Long_Cross_Summary_Sorted(i0, 0) = Long_Cross_Summary(j0, 0)
                    Long_Cross_Summary_Sorted(i0, 1) = Long_Cross_Summary(j0, 1)
                    Long_Cross_Summary_Sorted(i0, 2) = Long_Cross_Summary(j0, 2)
                    Long_Cross_Summary_Sorted(i0, 3) = Long_Cross_Summary(j0, 3)
                    Long_Cross_Summary_Sorted(i0, 4) = Long_Cross_Summary(j0, 4)
                    Long_Cross_Summary_Sorted(i0, 5) = Long_Cross_Summary(j0, 5)
                    Long_Cross_Summary_Sorted(i0, 6) = Long_Cross_Summary(j0, 6)
                    Long_Cross_Summary_Sorted(i0, 7) = Long_Cross_Summary(j0, 7)
                    Long_Cross_Summary_Sorted(i0, 8) = Long_Cross_Summary(j0, 8)
                    Long_Cross_Summary_Sorted(i0, 9) = Long_Cross_Summary(j0, 9)
                    Long_Cross_Summary_Sorted(i0, 10) = Long_Cross_Summary(j0, 10)
                    Long_Cross_Summary_Sorted(i0, 11) = Long_Cross_Summary(j0, 11)
                    Long_Cross_Summary_Sorted(i0, 12) = Long_Cross_Summary(j0, 12)
                    Long_Cross_Summary_Sorted(i0, 13) = Long_Cross_Summary(j0, 13)
                    Long_Cross_Summary_Sorted(i0, 14) = Long_Cross_Summary(j0, 14)
                End If
            Next
        Next

        Dim CH_Start As Single, CH_End As Single, Count_of_intervals As Integer
        CH_Start = Long_Cross_Summary_Sorted(0, 0) / Interval
        ' CH_Start becomes the next multiple of Interval strictly above the first chainage. With
        ' 1012.4 and 25 the quotient 40.496 leaves 0.496, so 1012.4 + (1 - 0.496) * 25 = 1025. A
        ' first chainage already on a multiple, such as 1000, also gives 1025, since that chainage
        ' already has a row of its own.
        CH_Start = Long_Cross_Summary_Sorted(0, 0) + Math.Abs(Math.Abs(Math.Floor(CH_Start) - CH_Start) * Interval - Interval)

        CH_End = Long_Cross_Summary_Sorted(HelperArray.Count - 1, 0) / Interval
        ' CH_End is the largest multiple of Interval not above the last chainage. 1190.3 with 25
        ' gives 1175. A last chainage of 1200 gives 1200 itself, which matches the existing row
        ' later and is not added twice.
        CH_End = Math.Floor(CH_End) * Interval

        ' Counts stations from CH_Start to CH_End inclusive, e.g. (1175 - 1025) / 25 + 1 = 7. The
        ' Single result is rounded to the nearest Integer, which absorbs small Single error. When
        ' the range holds no multiple of Interval above the first chainage, this is 0 and no
        ' station is added.
        Count_of_intervals = ((CH_End - CH_Start) / Interval) + 1
        ' The bound is an upper index, so there are Count_of_intervals + 1 elements. The last one
        ' stays 0 and is never read, because every loop stops at Count_of_intervals - 1.
        Dim HelperArray2(Count_of_intervals) As Single

        HelperArray2(0) = CH_Start
        For i0 = 1 To Count_of_intervals - 2
            HelperArray2(i0) = HelperArray2(i0 - 1) + Interval
        Next
        ' The last station is set to CH_End directly rather than by repeated Single addition, so
        ' it lands exactly on the multiple. With a single station this overwrites CH_Start, which
        ' then equals CH_End anyway.
        If Count_of_intervals > 0 Then HelperArray2(Count_of_intervals - 1) = CH_End

        ReDim Long_Cross_Summary_Sorted_and_Intervals(HelperArray.Count + Count_of_intervals - 1, 14)

        ' Sorted rows come first, and stations are appended after index HelperArray.Count - 1.
        For i0 As Integer = 0 To HelperArray.Count - 1
            Long_Cross_Summary_Sorted_and_Intervals(i0, 0) = Long_Cross_Summary_Sorted(i0, 0)
            Long_Cross_Summary_Sorted_and_Intervals(i0, 1) = Long_Cross_Summary_Sorted(i0, 1)
            Long_Cross_Summary_Sorted_and_Intervals(i0, 2) = Long_Cross_Summary_Sorted(i0, 2)
            Long_Cross_Summary_Sorted_and_Intervals(i0, 3) = Long_Cross_Summary_Sorted(i0, 3)
            Long_Cross_Summary_Sorted_and_Intervals(i0, 4) = Long_Cross_Summary_Sorted(i0, 4)
            Long_Cross_Summary_Sorted_and_Intervals(i0, 5) = Long_Cross_Summary_Sorted(i0, 5)
            Long_Cross_Summary_Sorted_and_Intervals(i0, 6) = Long_Cross_Summary_Sorted(i0, 6)
            Long_Cross_Summary_Sorted_and_Intervals(i0, 7) = Long_Cross_Summary_Sorted(i0, 7)
            Long_Cross_Summary_Sorted_and_Intervals(i0, 8) = Long_Cross_Summary_Sorted(i0, 8)
            Long_Cross_Summary_Sorted_and_Intervals(i0, 9) = Long_Cross_Summary_Sorted(i0, 9)
            Long_Cross_Summary_Sorted_and_Intervals(i0, 10) = Long_Cross_Summary_Sorted(i0, 10)
            Long_Cross_Summary_Sorted_and_Intervals(i0, 11) = Long_Cross_Summary_Sorted(i0, 11)
            Long_Cross_Summary_Sorted_and_Intervals(i0, 12) = Long_Cross_Summary_Sorted(i0, 12)
            Long_Cross_Summary_Sorted_and_Intervals(i0, 13) = Long_Cross_Summary_Sorted(i0, 13)
            Long_Cross_Summary_Sorted_and_Intervals(i0, 14) = Long_Cross_Summary_Sorted(i0, 14)
        Next

        NonSameCounter2 = 0
        ' Appended_Row restarts at the last copied row, so stations are appended without gaps.
        Appended_Row = HelperArray.Count - 1
        Dim Common As Integer = 0
        For i0 As Integer = 0 To Count_of_intervals - 1
            Common = 0
            For j0 As Integer = 0 To HelperArray.Count - 1
                ' Stations are Single and chainages are Double. The Single is widened and compared
                ' exactly, so a station counts as existing only when a chainage equals it bit for
                ' bit. One match is enough, hence Exit For.
                If HelperArray2(i0) = Long_Cross_Summary_Sorted(j0, 0) Then
                    Common = 1
                    Exit For
                End If
            Next
            If Common = 0 Then
                NonSameCounter2 = NonSameCounter2 + 1
                Appended_Row = Appended_Row + 1  ' Counting the Rows in the Cross data - in Array "Long_Cross" we would insert the cross here after last row of longitudinal 
                Long_Cross_Summary_Sorted_and_Intervals(Appended_Row, 0) = HelperArray2(i0)      ' Chainage ( in meters) = 0 , Array is Dimmed 
                ' A station row holds only chainage and flag. All other columns stay zero until
                ' the interpolation passes fill them.
                Long_Cross_Summary_Sorted_and_Intervals(Appended_Row, 11) = 4
            End If
        Next

        ' Creating a new Array that would merge Long and Cross sections in one having the same number of Rows as Long and Cross together ignoring 
        ' points in the cross that have exactly same Chainages as exist in the Longitudinal Section
        ReDim Long_Cross_Summary_Sorted_and_Intervals_Summary(HelperArray.Count + NonSameCounter2 - 1, 14)
        For i As Integer = 0 To HelperArray.Count + NonSameCounter2 - 1
            Long_Cross_Summary_Sorted_and_Intervals_Summary(i, 0) = Long_Cross_Summary_Sorted_and_Intervals(i, 0)
            Long_Cross_Summary_Sorted_and_Intervals_Summary(i, 1) = Long_Cross_Summary_Sorted_and_Intervals(i, 1)
            Long_Cross_Summary_Sorted_and_Intervals_Summary(i, 2) = Long_Cross_Summary_Sorted_and_Intervals(i, 2)
            Long_Cross_Summary_Sorted_and_Intervals_Summary(i, 3) = Long_Cross_Summary_Sorted_and_Intervals(i, 3)
            Long_Cross_Summary_Sorted_and_Intervals_Summary(i, 4) = Long_Cross_Summary_Sorted_and_Intervals(i, 4)
            Long_Cross_Summary_Sorted_and_Intervals_Summary(i, 5) = Long_Cross_Summary_Sorted_and_Intervals(i, 5)
            Long_Cross_Summary_Sorted_and_Intervals_Summary(i, 6) = Long_Cross_Summary_Sorted_and_Intervals(i, 6)
            Long_Cross_Summary_Sorted_and_Intervals_Summary(i, 7) = Long_Cross_Summary_Sorted_and_Intervals(i, 7)
            Long_Cross_Summary_Sorted_and_Intervals_Summary(i, 8) = Long_Cross_Summary_Sorted_and_Intervals(i, 8)
            Long_Cross_Summary_Sorted_and_Intervals_Summary(i, 9) = Long_Cross_Summary_Sorted_and_Intervals(i, 9)
            Long_Cross_Summary_Sorted_and_Intervals_Summary(i, 10) = Long_Cross_Summary_Sorted_and_Intervals(i, 10)
            Long_Cross_Summary_Sorted_and_Intervals_Summary(i, 11) = Long_Cross_Summary_Sorted_and_Intervals(i, 11)
            Long_Cross_Summary_Sorted_and_Intervals_Summary(i, 12) = Long_Cross_Summary_Sorted_and_Intervals(i, 12)
            Long_Cross_Summary_Sorted_and_Intervals_Summary(i, 13) = Long_Cross_Summary_Sorted_and_Intervals(i, 13)
            Long_Cross_Summary_Sorted_and_Intervals_Summary(i, 14) = Long_Cross_Summary_Sorted_and_Intervals(i, 14)
        Next


        Dim HelperArray3(HelperArray.Count + NonSameCounter2 - 1) As Double
        For i0 As Integer = 0 To HelperArray3.Count - 1
            HelperArray3(i0) = Long_Cross_Summary_Sorted_and_Intervals_Summary(i0, 0)
        Next
        ' Taken before sorting; the count is the same after.
        Number_of_kilometraj_and_intervals = HelperArray3.Count

        Array.Sort(HelperArray3)
        ReDim Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Number_of_kilometraj_and_intervals - 1, 14)

        For i0 As Integer = 0 To Number_of_kilometraj_and_intervals - 1
            For j0 As Integer = 0 To Number_of_kilometraj_and_intervals - 1

                If HelperArray3(i0) = Long_Cross_Summary_Sorted_and_Intervals_Summary(j0, 0) Then
                    Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 0) = Long_Cross_Summary_Sorted_and_Intervals_Summary(j0, 0)
                    Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 1) = Long_Cross_Summary_Sorted_and_Intervals_Summary(j0, 1)
                    Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 2) = Long_Cross_Summary_Sorted_and_Intervals_Summary(j0, 2)
                    Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 3) = Long_Cross_Summary_Sorted_and_Intervals_Summary(j0, 3)
                    Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 4) = Long_Cross_Summary_Sorted_and_Intervals_Summary(j0, 4)
                    Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 5) = Long_Cross_Summary_Sorted_and_Intervals_Summary(j0, 5)
                    Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 6) = Long_Cross_Summary_Sorted_and_Intervals_Summary(j0, 6)
                    Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 7) = Long_Cross_Summary_Sorted_and_Intervals_Summary(j0, 7)
                    Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 8) = Long_Cross_Summary_Sorted_and_Intervals_Summary(j0, 8)
                    Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 9) = Long_Cross_Summary_Sorted_and_Intervals_Summary(j0, 9)
                    Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 10) = Long_Cross_Summary_Sorted_and_Intervals_Summary(j0, 10)
                    Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 11) = Long_Cross_Summary_Sorted_and_Intervals_Summary(j0, 11)
                    Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 12) = Long_Cross_Summary_Sorted_and_Intervals_Summary(j0, 12)
                    Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 13) = Long_Cross_Summary_Sorted_and_Intervals_Summary(j0, 13)
                    Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 14) = Long_Cross_Summary_Sorted_and_Intervals_Summary(j0, 14)
                End If
            Next
        Next
        ' HelperArray(11) Marked the values ( 3 longitudinal H-Gradlines estimation points, 
        'Also 2 as last points with Chainages equal as existing in Longitudinal points ' there is a need to keep only longitudinal ..
        Dim Last_Long_Point As Integer = 0
        Dim Point_To_Be_Corrected As Integer = 0
        ' First pass. Rows flagged 1 or 4 have no cross columns, so columns 1-10 are interpolated
        ' linearly between the latest earlier row flagged 2 or 3 and the next later one. Before the
        ' first or past the last such row, the nearest one is held.
        For i0 As Integer = 0 To Number_of_kilometraj_and_intervals - 1

            If Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 11) = 2 Or Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 11) = 3 Then
                ' Here I got a longitudinal point and the Last longitudinal point Index is:
                Last_Long_Point = i0
            End If
            If Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 11) = 1 Or Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 11) = 4 Then
                ' Here I got a H-Gradline Point and need to get the First Long after it 
                Point_To_Be_Corrected = Last_Long_Point
                For j0 As Integer = i0 + 1 To Number_of_kilometraj_and_intervals - 1
                    If Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(j0, 11) = 2 Or Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(j0, 11) = 3 Then
                        ' Here I got a longitudinal point and J0 Index would be a correct one 
                        Point_To_Be_Corrected = j0
                        Exit For
                    End If
                Next
                If Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 11) = 1 Or Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 11) = 4 Then Last_Long_Point = Point_To_Be_Corrected
                Dim DX, DL, Lc As Double
                DX = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Point_To_Be_Corrected, 0) - Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 0)
                ' Here I can create 3 resulting length for X, Y and Z 
                DL = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 0) - Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 0)
                ' Lc is the fraction of the way between the two bracketing rows. With rows at 1000
                ' and 1040 and this row at 1025: DX = 40, DL = 25, Lc = 0.625, so a column going
                ' from 3.0 to 3.4 becomes 3.25. A held row has DX = 0 and takes its values.
                Lc = If(DX = 0, 0, DL / DX)
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 1) =
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 1) +
                 (Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Point_To_Be_Corrected, 1) - Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 1)) * Lc
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 2) =
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 2) +
                 (Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Point_To_Be_Corrected, 2) - Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 2)) * Lc
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 3) =
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 3) +
                 (Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Point_To_Be_Corrected, 3) - Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 3)) * Lc
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 4) =
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 4) +
                 (Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Point_To_Be_Corrected, 4) - Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 4)) * Lc
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 5) =
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 5) +
                 (Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Point_To_Be_Corrected, 5) - Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 5)) * Lc
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 6) =
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 6) +
                 (Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Point_To_Be_Corrected, 6) - Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 6)) * Lc
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 7) =
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 7) +
                 (Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Point_To_Be_Corrected, 7) - Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 7)) * Lc
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 8) =
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 8) +
                 (Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Point_To_Be_Corrected, 8) - Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 8)) * Lc
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 9) =
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 9) +
                 (Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Point_To_Be_Corrected, 9) - Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 9)) * Lc
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 10) =
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 10) +
                 (Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Point_To_Be_Corrected, 10) - Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 10)) * Lc
            End If
        Next

        Dim Angle_Delta_Y, Angle_Delta_X, Parametric_Angle, Azimuth As Double

        ' Second pass with the roles swapped. Rows flagged 1 or 3 carry X, Y, Z in columns 12-14,
        ' and rows flagged 2 or 4 get those values from the bracketing pair. Before the first or
        ' past the last row flagged 1 or 3, the line through the two nearest ones is extended.
        For i0 As Integer = 0 To Number_of_kilometraj_and_intervals - 1

            If Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 11) = 1 Or Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 11) = 3 Then
                ' Here I got a longitudinal point and the Last longitudinal point Index is:
                Last_Long_Point = i0 ' Last_Long_Point would be used in all the cycles below
            End If
            ' Here starts the new part of the code : Correction of the rest of H-Gradline points
            ' That are marked as 2 or 4 (Last point would be both 2 and 4) 
            If Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 11) = 2 Or
            Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 11) = 4 Then
                ' Here I got a H-Gradline Point and need to get the First Long after it 
                Point_To_Be_Corrected = i0
                For j0 As Integer = i0 + 1 To Number_of_kilometraj_and_intervals - 1
                    If Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(j0, 11) = 1 Or Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(j0, 11) = 3 Then
                        ' Here I got a longitudinal point and j0 Index would be a correct one 
                        Point_To_Be_Corrected = j0
                        Exit For
                    End If
                Next
                If Point_To_Be_Corrected = i0 Then
                    For j0 As Integer = i0 - 1 To 0 Step -1
                        If Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(j0, 11) = 1 Or Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(j0, 11) = 3 Then
                            Last_Long_Point = j0
                            If Point_To_Be_Corrected <> i0 Then Exit For
                            Point_To_Be_Corrected = j0
                        End If
                    Next
                ElseIf Last_Long_Point > i0 Or Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 11) = 2 Or Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 11) = 4 Then
                    Last_Long_Point = Point_To_Be_Corrected
                    For j0 As Integer = Last_Long_Point + 1 To Number_of_kilometraj_and_intervals - 1
                        If Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(j0, 11) = 1 Or Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(j0, 11) = 3 Then
                            Point_To_Be_Corrected = j0
                            Exit For
                        End If
                    Next
                End If
                Dim DX, DL, Lc As Double
                DX = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Point_To_Be_Corrected, 0) - Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 0)

                DL = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 0) - Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 0)
                Lc = DL / DX

                ' Z is linear in chainage using the same Lc as above.
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 14) =
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 14) +
                (Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Point_To_Be_Corrected, 14) - Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 14)) * Lc

                ' The column 12 difference feeds Angle_Delta_Y and the column 13 difference feeds
                ' Angle_Delta_X. The angle is therefore measured from the column 13 axis toward
                ' the column 12 axis, and Sin pairs with column 12 below.
                Angle_Delta_Y = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Point_To_Be_Corrected, 12) - Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 12)
                Angle_Delta_X = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Point_To_Be_Corrected, 13) - Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 13)
                ' Atan of the absolute ratio gives 0-90 degrees, and the tests below place it in
                ' its quadrant. A zero column 13 difference makes the Double ratio infinite; Atan
                ' then returns 90 degrees and the tests give 90 or 270.
                Parametric_Angle = Math.Atan(Math.Abs(Angle_Delta_Y / Angle_Delta_X)) * 180 / Math.PI
                If Angle_Delta_Y >= 0 And Angle_Delta_X >= 0 Then
                    Azimuth = Parametric_Angle
                ElseIf Angle_Delta_Y >= 0 And Angle_Delta_X < 0 Then
                    Azimuth = 180 - Parametric_Angle
                ElseIf Angle_Delta_Y <= 0 And Angle_Delta_X <= 0 Then
                    Azimuth = 180 + Parametric_Angle
                ElseIf Angle_Delta_Y <= 0 And Angle_Delta_X > 0 Then
                    Azimuth = 360 - Parametric_Angle
                End If
                Dim Azimuth_Rad As Double = Azimuth * Math.PI / 180
                ' Example: differences of 30 in column 12 and 40 in column 13 give Atan(0.75) ≈
                ' 36.87 degrees. With DL = 10 the point moves 6 in column 12 and 8 in column 13.
                ' The plan offset is the chainage difference DL along the straight line between
                ' the two rows, not Lc times their plan distance.
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 12) = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 12) + (DL * Math.Sin(Azimuth_Rad))
                Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 13) = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(Last_Long_Point, 13) + (DL * Math.Cos(Azimuth_Rad))

            End If

        Next

        ReDim Process_Result(Number_of_kilometraj_and_intervals - 1, 14)
        For i0 As Integer = 0 To Number_of_kilometraj_and_intervals - 1
            Process_Result(i0, 0) = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 0)       ' Chainage (KM)
            Process_Result(i0, 1) = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 1)
            Process_Result(i0, 2) = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 2)
            Process_Result(i0, 3) = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 3)
            Process_Result(i0, 4) = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 4)
            Process_Result(i0, 5) = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 5)
            Process_Result(i0, 6) = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 6)
            Process_Result(i0, 7) = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 7)
            Process_Result(i0, 8) = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 8)
            Process_Result(i0, 9) = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 9)
            Process_Result(i0, 10) = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 10)
            Process_Result(i0, 11) = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 11)
            Process_Result(i0, 12) = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 12)
            Process_Result(i0, 13) = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 13)
            Process_Result(i0, 14) = Long_Cross_Summary_Sorted_and_Intervals_Summary_sorted(i0, 14)
        Next

        ' Here is the beginning of the coordinates calculation for new Nodes coordinates (for the tubes as well) that would build tube
        ReDim Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 15)
        Dim Angle_Segment(Number_of_kilometraj_and_intervals - 1) As Double
        Dim Delta_Angle_Y, Delta_Angle_X, Parametric_Angle2 As Double
        ' Stops one row short because each segment angle needs the next row. The last row is
        ' handled separately below.
        For IJ = 0 To Number_of_kilometraj_and_intervals - 2
            Station_Coordinate(IJ, 0) = Process_Result(IJ, 0) '  Chainage (KM)
            Station_Coordinate(IJ, 7) = Process_Result(IJ, 12) '  X0  with 
            Station_Coordinate(IJ, 8) = Process_Result(IJ, 13) '  Y0
            Station_Coordinate(IJ, 9) = Process_Result(IJ, 14) '  Z0

            ' [IJ + 1] - is incremented line in the Centerline where IJ is the current lone - index
            ' ----------------------------------------------------------------------
            Delta_Angle_Y = Process_Result(IJ + 1, 12) - Station_Coordinate(IJ, 7)
            Delta_Angle_X = Process_Result(IJ + 1, 13) - Station_Coordinate(IJ, 8)
            ' Same quadrant rule as Azimuth above, but kept in radians. Angle_Segment is the plan
            ' direction from this row to the next.
            Parametric_Angle2 = Math.Atan(Math.Abs(Delta_Angle_Y / Delta_Angle_X))

            If Delta_Angle_Y >= 0 And Delta_Angle_X >= 0 Then
                Angle_Segment(IJ) = Parametric_Angle2
            ElseIf Delta_Angle_Y >= 0 And Delta_Angle_X < 0 Then
                Angle_Segment(IJ) = Math.PI - Parametric_Angle2
            ElseIf Delta_Angle_Y <= 0 And Delta_Angle_X <= 0 Then
                Angle_Segment(IJ) = Math.PI + Parametric_Angle2
            ElseIf Delta_Angle_Y <= 0 And Delta_Angle_X > 0 Then
                Angle_Segment(IJ) = 2 * Math.PI - Parametric_Angle2
            End If
            ' The outer point lies at distance column 4 + column 3 on the Angle_Segment - π/2
            ' side. Z changes by that distance times column 5 * 0.01, so column 5 acts as a
            ' percentage: 3.5 + 1.5 = 5.0 with column 5 = -2 lowers Z by 0.1.
            Station_Coordinate(IJ, 1) = Station_Coordinate(IJ, 7) + ((Process_Result(IJ, 4) + Process_Result(IJ, 3)) * (Math.Sin(Angle_Segment(IJ) - Math.PI / 2)))
            Station_Coordinate(IJ, 2) = Station_Coordinate(IJ, 8) + ((Process_Result(IJ, 4) + Process_Result(IJ, 3)) * Math.Cos(Angle_Segment(IJ) - Math.PI / 2))
            Station_Coordinate(IJ, 3) = Station_Coordinate(IJ, 9) + ((Process_Result(IJ, 4) + Process_Result(IJ, 3)) * Process_Result(IJ, 5) * 0.01)

            ' The inner point is at distance column 4 alone, on the same side and with the same
            ' percentage.
            Station_Coordinate(IJ, 4) = Station_Coordinate(IJ, 7) + ((Process_Result(IJ, 4)) * (Math.Sin(Angle_Segment(IJ) - Math.PI / 2)))
            Station_Coordinate(IJ, 5) = Station_Coordinate(IJ, 8) + ((Process_Result(IJ, 4)) * Math.Cos(Angle_Segment(IJ) - Math.PI / 2))
            Station_Coordinate(IJ, 6) = Station_Coordinate(IJ, 9) + ((Process_Result(IJ, 4)) * Process_Result(IJ, 5) * 0.01)
            ' Here I fill CL-1 Last values.. for the tube creation
            Station_Coordinate(IJ, 10) = Station_Coordinate(IJ, 7) +
                                         ((Process_Result(IJ, 7)) * (Math.Sin(Angle_Segment(IJ) + Math.PI / 2)))
            Station_Coordinate(IJ, 11) = Station_Coordinate(IJ, 8) +
                                         ((Process_Result(IJ, 7)) * Math.Cos(Angle_Segment(IJ) + Math.PI / 2))
            Station_Coordinate(IJ, 12) = Station_Coordinate(IJ, 9) +
                                         ((Process_Result(IJ, 7)) * Process_Result(IJ, 6) * 0.01)
            ' Here I fill CL-2 Last values.. for the tube creation

            Station_Coordinate(IJ, 13) = Station_Coordinate(IJ, 7) +
     ((Process_Result(IJ, 7) + Process_Result(IJ, 8)) * (Math.Sin(Angle_Segment(IJ) + Math.PI / 2)))
            Station_Coordinate(IJ, 14) = Station_Coordinate(IJ, 8) +
                                         ((Process_Result(IJ, 7) + Process_Result(IJ, 8)) * Math.Cos(Angle_Segment(IJ) + Math.PI / 2))
            Station_Coordinate(IJ, 15) = Station_Coordinate(IJ, 9) +
                                         ((Process_Result(IJ, 7) + Process_Result(IJ, 8)) * Process_Result(IJ, 6) * 0.01)
        Next

        ' The last row has no next row, so its offsets reuse Angle_Segment(N - 2), the direction
        ' of the final segment. This needs at least two rows.
        Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 0) = Process_Result(Number_of_kilometraj_and_intervals - 1, 0)       ' Chainage (KM)
        Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 7) = Process_Result(Number_of_kilometraj_and_intervals - 1, 12)
        Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 8) = Process_Result(Number_of_kilometraj_and_intervals - 1, 13)
        Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 9) = Process_Result(Number_of_kilometraj_and_intervals - 1, 14)
        ' [IJ - 1] - is the line before the last line in the Centerline where IJ is is the number of lines including the last one
        ' ----------------------------------------------------------------------
        Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 1) = Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 7) +
                                     ((Process_Result(Number_of_kilometraj_and_intervals - 1, 4) + Process_Result(Number_of_kilometraj_and_intervals - 1, 3)) * (Math.Sin(Angle_Segment(Number_of_kilometraj_and_intervals - 2) - Math.PI / 2)))
        Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 2) = Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 8) +
                                     ((Process_Result(Number_of_kilometraj_and_intervals - 1, 4) + Process_Result(Number_of_kilometraj_and_intervals - 1, 3)) * Math.Cos(Angle_Segment(Number_of_kilometraj_and_intervals - 2) - Math.PI / 2))
        Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 3) = Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 9) +
                                     ((Process_Result(Number_of_kilometraj_and_intervals - 1, 4) + Process_Result(Number_of_kilometraj_and_intervals - 1, 3)) * Process_Result(Number_of_kilometraj_and_intervals - 1, 5) * 0.01)

        Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 4) = Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 7) +
                                     ((Process_Result(Number_of_kilometraj_and_intervals - 1, 4)) * (Math.Sin(Angle_Segment(Number_of_kilometraj_and_intervals - 2) - Math.PI / 2)))
        Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 5) = Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 8) +
                                     ((Process_Result(Number_of_kilometraj_and_intervals - 1, 4)) * Math.Cos(Angle_Segment(Number_of_kilometraj_and_intervals - 2) - Math.PI / 2))
        Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 6) = Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 9) +
                                     ((Process_Result(Number_of_kilometraj_and_intervals - 1, 4)) * Process_Result(Number_of_kilometraj_and_intervals - 1, 5) * 0.01)

        Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 10) = Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 7) +
                                     ((Process_Result(Number_of_kilometraj_and_intervals - 1, 7)) * (Math.Sin(Angle_Segment(Number_of_kilometraj_and_intervals - 2) + Math.PI / 2)))
        Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 11) = Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 8) +
                                     ((Process_Result(Number_of_kilometraj_and_intervals - 1, 7)) * Math.Cos(Angle_Segment(Number_of_kilometraj_and_intervals - 2) + Math.PI / 2))
        Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 12) = Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 9) +
                                     ((Process_Result(Number_of_kilometraj_and_intervals - 1, 7)) * Process_Result(Number_of_kilometraj_and_intervals - 1, 6) * 0.01)

        Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 13) = Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 7) +
                                     ((Process_Result(Number_of_kilometraj_and_intervals - 1, 7) + Process_Result(Number_of_kilometraj_and_intervals - 1, 8)) * (Math.Sin(Angle_Segment(Number_of_kilometraj_and_intervals - 2) + Math.PI / 2)))
        Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 14) = Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 8) +
                                     ((Process_Result(Number_of_kilometraj_and_intervals - 1, 7) + Process_Result(Number_of_kilometraj_and_intervals - 1, 8)) * Math.Cos(Angle_Segment(Number_of_kilometraj_and_intervals - 2) + Math.PI / 2))
        Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 15) = Station_Coordinate(Number_of_kilometraj_and_intervals - 1, 9) +
                                     ((Process_Result(Number_of_kilometraj_and_intervals - 1, 7) + Process_Result(Number_of_kilometraj_and_intervals - 1, 8)) * Process_Result(Number_of_kilometraj_and_intervals - 1, 6) * 0.01)
    End Sub

End Module
