''' <summary>
''' Analyze > Run and Analyze > Coordinates, then the rules of process.Process_Run on the test data
''' of Ui, worked out by hand: the profile runs north from (500, 1000), east from (500, 1040) and
''' south from (530, 1040); cross sections stand at 1000, 1060 (no profile point) and 1100.
''' </summary>
Public Class AnalysisTests
    Inherits UiTest

    Private Shared Function Row(table(,) As Double, index As Integer, ParamArray columns() As Integer) As Double()
        Return columns.Select(Function(c) Math.Round(table(index, c), 4)).ToArray()
    End Function

    <Fact>
    Public Sub Run_AddsEveryMultipleOfTheIntervalAndEnablesDisplayAndExport()
        Dim Main As MainForm = LoadData()

        RunAnalysis("25")

        Assert.Equal({1000.0, 1025, 1040, 1050, 1060, 1070, 1075, 1100},
                     Enumerable.Range(0, process.Number_of_kilometraj_and_intervals).Select(Function(i) process.Process_Result(i, 0)))
        Assert.True(Main.DisplayToolStripMenuItem.Enabled And Main.ExportToolStripMenuItem.Enabled)

        ' No multiple of 200 lies above 1000 and within the data: no station is added.
        RunAnalysis("200")

        Assert.Equal({1000.0, 1040, 1060, 1070, 1100},
                     Enumerable.Range(0, process.Number_of_kilometraj_and_intervals).Select(Function(i) process.Process_Result(i, 0)))
    End Sub

    <Fact>
    Public Sub Run_RefusesEmptyAndNonPositiveIntervals()
        Dim Main As MainForm = LoadData()
        process.Number_of_kilometraj_and_intervals = 0

        For Each Text As String In {"", "0"}
            RunAnalysis(Text, AddressOf PressNoted)
            Assert.Equal({"Interval"}, Captions)
        Next

        Assert.Equal(0, process.Number_of_kilometraj_and_intervals)
        Assert.False(Main.DisplayToolStripMenuItem.Enabled Or Main.ExportToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub Coordinates_ListsARowAStation()
        Analyse()
        Dim Table As Coordinates = Instance(Of Coordinates)()

        Table.Show()

        Assert.Equal(8, Table.DataGridView1.Rows.Count)
        Assert.Equal(16, Table.DataGridView1.Columns.Count)
        Assert.Equal(1075.0, Table.DataGridView1.Rows(6).Cells(0).Value)
        Assert.Equal(process.Station_Coordinate(6, 14), Table.DataGridView1.Rows(6).Cells(14).Value)
    End Sub

    <Fact>
    Public Sub FirstPass_InterpolatesCrossColumnsBetweenCrossSections()
        Analyse()

        ' 1000 and 1060 keep their own; 1025 lies 25/60 of the way from 1000 to 1060.
        Assert.Equal({2, 1, 1.5, 3.5, -2, -2, 3.5, 1.5, 1, 2}, Row(process.Process_Result, 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10))
        Assert.Equal({1.7083, 3.7083, -2.4167, -1.5833}, Row(process.Process_Result, 1, 3, 4, 5, 6))
        Assert.Equal({2, 4, -3, -1}, Row(process.Process_Result, 4, 3, 4, 5, 6))
        ' 1070, a profile point only, lies a quarter of the way from 1060 to 1100.
        Assert.Equal({2.25, 1.875, 3.875, -2.75, -1.25, 2.25}, Row(process.Process_Result, 5, 1, 3, 4, 5, 6, 10))
    End Sub

    <Fact>
    Public Sub SecondPass_PlacesStationsAlongTheBearingBetweenProfilePoints()
        Analyse()

        Assert.Equal({500, 1025, 101.25}, Row(process.Process_Result, 1, 12, 13, 14))
        Assert.Equal({500, 1040, 102}, Row(process.Process_Result, 2, 12, 13, 14))
        Assert.Equal({510, 1040, 102.3333}, Row(process.Process_Result, 3, 12, 13, 14))
        Assert.Equal({520, 1040, 102.6667}, Row(process.Process_Result, 4, 12, 13, 14))
        Assert.Equal({530, 1035, 102.75}, Row(process.Process_Result, 6, 12, 13, 14))
    End Sub

    <Fact>
    Public Sub Ends_HoldTheNearestCrossSectionAndExtendTheNearestProfileSegment()
        ' One cross section, at 1060: every row from 1000 to 1100 takes its columns.
        LoadData(cross:="1060,2,1,2,4,-3,-1,4,2,1,2" & vbCrLf)
        RunAnalysis("25")

        Assert.Equal({2, 1, 2, 4, -3, -1, 4, 2, 1, 2}, Row(process.Process_Result, 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10))
        Assert.Equal({2, 1, 2, 4, -3, -1, 4, 2, 1, 2}, Row(process.Process_Result, 7, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10))

        ' Cross sections at 980 and 1120, beyond the profile: 980 lies 20 m back along the first
        ' segment (north, rising 2 m in 40), 1120 50 m on from 1070 along the last (south, falling
        ' 1.5 m in 30).
        LoadData(cross:="980,2,1,1.5,3.5,-2,-2,3.5,1.5,1,2" & vbCrLf & "1120,3,1,1.5,3.5,-2,-2,3.5,1.5,1,3" & vbCrLf)
        RunAnalysis("25")

        Assert.Equal({980, 500, 980, 99}, Row(process.Process_Result, 0, 0, 12, 13, 14))
        Assert.Equal({1120, 530, 990, 100.5}, Row(process.Process_Result, 8, 0, 12, 13, 14))
    End Sub

    <Fact>
    Public Sub StationCoordinate_PlacesKerbsAndEdgesFromWidthsAndCrossSlopes()
        Analyse()

        ' Heading north at 1000: left is west.
        Assert.Equal({1000, 495, 1000, 99.9, 496.5, 1000, 99.93, 500, 1000, 100, 503.5, 1000, 99.93, 505, 1000, 99.9},
                     Row(process.Station_Coordinate, 0, Enumerable.Range(0, 16).ToArray()))
        ' Heading east at 1060, 6 m each side, -3 % left and -1 % right.
        Assert.Equal({520, 1046, 102.4867, 520, 1034, 102.6067}, Row(process.Station_Coordinate, 4, 1, 2, 3, 13, 14, 15))
        ' The last station, 1100, takes the bearing of the segment before it: south.
        Assert.Equal({535, 1010, 101.4, 525, 1010, 101.4}, Row(process.Station_Coordinate, 7, 1, 2, 3, 13, 14, 15))
    End Sub

End Class
