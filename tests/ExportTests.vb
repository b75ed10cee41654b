''' <summary>
''' Export through DeltaZ and Lean_Conceret_Form to the set-out points of SetOutForm, and saving them.
''' </summary>
Public Class ExportTests
    Inherits UiTest

    ' The rows SetOutForm showed: label, X, Y, Z.
    Private Points As Object()()

    ''' <summary>
    ''' Answer handler for SetOutForm: it copies each grid row's cell values into Points before
    ''' closing the form, so the asserts can run once the dialog is gone.
    ''' </summary>
    Private Sub ReadPoints(setOut As Form)
        Points = CType(setOut, SetOutForm).DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value).ToArray()).ToArray()
        setOut.Close()
    End Sub

    ''' <summary>
    ''' Drops the label in the first cell and converts X, Y and Z to Double.
    ''' </summary>
    Private Shared Function XYZ(point As Object()) As Double()
        Return point.Skip(1).Select(Function(v) CDbl(v)).ToArray()
    End Function

    ''' <summary>
    ''' Analyses the test data, then clicks Export, passing the given answers for the dialogs it
    ''' opens.
    ''' </summary>
    Private Shared Function Export(ParamArray answers() As Action(Of Form)) As MainForm
        Dim Main As MainForm = Analyse()
        Answer(AddressOf Main.ExportToolStripMenuItem.PerformClick, answers)
        Return Main
    End Function

    <Fact>
    Public Sub Construct_FivePointsAStationWithKerbsRaisedByTheConcreteHeight()
        ' A datum of 0 makes DeltaZ ask for the concrete height, here 0.1 m.
        Export(Sub(f) Enter(f, "0"), Sub(f) Enter(f, "0.1"), AddressOf ReadPoints)

        ' Eight stations with five points each give 40 rows.
        Assert.Equal(40, Points.Length)
        Assert.Equal({"L1000", "B1000", "A1000", "C1000", "R1000", "L1025"}, Points.Take(6).Select(Function(p) p(0)))
        Assert.Equal({495.0, 1000, 99.9}, XYZ(Points(0)))
        ' Kerb B is raised by the concrete height, 99.93 + 0.1 = 100.03, while edge L and axis A
        ' keep their levels.
        Assert.Equal({496.5, 1000, 100.03}, XYZ(Points(1)))
        Assert.Equal({500.0, 1000, 100}, XYZ(Points(2)))
        Assert.Equal({503.5, 1000, 100.03}, XYZ(Points(3)))
    End Sub

    <Fact>
    Public Sub Filling_ThreePointsAStationLoweredAndWidenedAlongTheSideSlopes()
        ' A datum other than zero skips the concrete height form.
        Export(Sub(f) Enter(f, "-1"), AddressOf ReadPoints)

        ' Three points at each of the eight stations.
        Assert.Equal(24, Points.Length)
        Assert.Equal({"L1000", "A1000", "R1000"}, Points.Take(3).Select(Function(p) p(0)))
        ' At 1000: 5 m of road and 2 m of side slope (LH 2 / LV 1 for 1 m), down 1 m.
        Assert.Equal({493.0, 1000, 98.86}, XYZ(Points(0)))
        Assert.Equal({500.0, 1000, 99}, XYZ(Points(1)))
        ' The last station, 1100, has side slopes of its own: LH 3 and RH 3 for 1 m.
        Assert.Equal({"L1100", "R1100"}, {Points(21)(0), Points(23)(0)})
        Assert.Equal({538, 1010, 100.34}, XYZ(Points(21)))
        Assert.Equal({522, 1010, 100.34}, XYZ(Points(23)))
    End Sub

    ' Two new files, so that no dialog asks to overwrite one.
    Private ReadOnly DenzFile As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".txt")
    Private ReadOnly PenzdFile As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".txt")

    ''' <summary>
    ''' Sets SaveFileDialog1's file name before each save item is clicked, so each layout is written
    ''' to its own file.
    ''' </summary>
    Private Sub SaveBoth(setOut As Form)
        Dim Form As SetOutForm = setOut
        Form.SaveFileDialog1.FileName = DenzFile
        Form.DXYZToolStripMenuItem.PerformClick()
        Form.SaveFileDialog1.FileName = PenzdFile
        Form.NXYZDToolStripMenuItem.PerformClick()
        Form.Close()
    End Sub

    <Fact>
    Public Sub Save_WritesHeaderAndALineAPointInBothOrders()
        Export(Sub(f) Enter(f, "0"), Sub(f) Enter(f, "0.1"), AddressOf SaveBoth, AddressOf Press, AddressOf Press)

        Dim Denz As String() = File.ReadAllLines(DenzFile)
        ' Lines starting with '=' are left out. The rest begin with the datum, the concrete
        ' height, the column header and a blank line, then have one line per point.
        Assert.Equal({"Datum = 0", "Concrete Height = 0.1", "Description ,   X   ,   Y   ,   Z  ", "", "L1000 , 495 , 1000 , 99.9"}, Denz.Where(Function(l) Not l.StartsWith("=")).Take(5))
        ' 40 point lines and six other lines.
        Assert.Equal(46, Denz.Length)
        Dim Penzd As String() = File.ReadAllLines(PenzdFile)
        Assert.Equal("Point Number ,   X   ,   Y   ,   Z   , Description", Penzd(4))
        ' The numbered layout counts points from 1, so R1100, the last of the 40 points, is number
        ' 40.
        Assert.Equal({"1 , 495 , 1000 , 99.9 , L1000", "40 , 525 , 1010 , 101.4 , R1100"}, {Penzd(6), Penzd.Last()})
    End Sub

    <Fact>
    Public Sub DeltaZ_RefusesTextThatIsNoNumber()
        Dim StillOpen As Boolean
        ' Enters text that is not a number, records whether DeltaZ stayed open after the error,
        ' and then closes it.
        Export(Sub(f)
                   Enter(f, "one")
                   StillOpen = f.Visible
                   f.Close()
               End Sub, AddressOf PressNoted)

        ' Only one message box appeared, the one captioned Delta Z.
        Assert.Equal({"Delta Z"}, Captions)
        Assert.True(StillOpen)
    End Sub

End Class
