''' <summary>
''' Start, loading the data, choosing a station, colours, File > New and Exit.
''' </summary>
Public Class MainFormTests
    Inherits UiTest

    <Fact>
    Public Sub Start_ShowsBothGridsAndDisablesAllButFileAndData()
        Dim Main As MainForm = StartMain()

        ' The profile grid holds the station and X, Y, Z. The cross-section grid holds the eleven
        ' values of a cross-section line in file order.
        Assert.Equal({"Station", "X", "Y", "Z"}, Main.DataGridView1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
        Assert.Equal({"Station", "LH", "LV", "BL", "AB", "AL%", "AR%", "AC", "CR", "RV", "RH"}, Main.DataGridView2.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
        ' Nothing can be analysed, shown, exported or coloured before data is loaded.
        Assert.False(Main.AnalyzeToolStripMenuItem.Enabled Or Main.DisplayToolStripMenuItem.Enabled Or Main.ExportToolStripMenuItem.Enabled Or Main.ColorToolStripMenuItem.Enabled)
        Assert.False(Main.CrossSectionToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub LoadProfile_ReadsEveryStationIntoArrayAndGrid()
        Dim Main As MainForm = StartMain()

        ' Pick supplies the profile test file while Load.load_longsection runs.
        Pick(DataFile(ProfileText), AddressOf Load.load_longsection)

        Assert.True(Load.LongProfileLoadState)
        Assert.Equal(4, Load.NumberOfLongPoint)
        Assert.Equal(4, Main.DataGridView1.Rows.Count)
        ' Long_stxyz holds one row per point, with station, X, Y and Z in columns 0 to 3. The
        ' third point is station 1070 and the fourth has Z 101.5.
        Assert.Equal(1070.0, Load.Long_stxyz(2, 0))
        Assert.Equal(101.5, Load.Long_stxyz(3, 3))
        ' Row 1 of the grid is station 1040, and cell 2 holds its Y, 1040.
        Assert.Equal(1040.0, Main.DataGridView1.Rows(1).Cells(2).Value)

        ' A file whose lines end with LF alone.
        Pick(DataFile(ProfileText.Replace(vbCr, "")), AddressOf Load.load_longsection)

        Assert.True(Load.LongProfileLoadState)
        Assert.Equal(4, Main.DataGridView1.Rows.Count)
        Assert.Equal(101.5, Load.Long_stxyz(3, 3))
    End Sub

    <Fact>
    Public Sub LoadProfile_RefusesLineWithTooFewColumns()
        Dim Main As MainForm = StartMain()

        ' The second line has three values, one short of station, X, Y and Z.
        Pick(DataFile("1000,500,1000,100" & vbCrLf & "1040,500,1040" & vbCrLf), AddressOf Load.load_longsection,
             AddressOf PressNoted)

        ' One error captioned Data File appears, and the whole load is refused: even the valid
        ' first line is not kept.
        Assert.Equal({"Data File"}, Captions)
        Assert.False(Load.LongProfileLoadState)
        Assert.Equal(0, Main.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Public Sub CrossSections_LoadIntoArrayAndGridAndEnableAnalyzeAndColor()
        Dim Main As MainForm = LoadData()

        Assert.True(Load.CrossSectionsLoadState)
        Assert.Equal(3, Load.NumberOfCrossSection)
        Assert.Equal(3, Main.DataGridView2.Rows.Count)
        ' CrossData rows follow the file's lines and its columns follow the grid. Column 5 is AL%,
        ' so the second section, 1060, has -3.
        Assert.Equal(-3.0, Load.CrossData(1, 5))
        ' Column 10 is RH, which is 3 for the third section, 1100.
        Assert.Equal(3.0, Main.DataGridView2.Rows(2).Cells(10).Value)
        Assert.True(Main.AnalyzeToolStripMenuItem.Enabled And Main.ColorToolStripMenuItem.Enabled)

        ' A file whose lines end with LF alone.
        Pick(DataFile(CrossText.Replace(vbCr, "")), AddressOf Main.CrossSectionToolStripMenuItem.PerformClick)

        Assert.True(Load.CrossSectionsLoadState)
        Assert.Equal(3, Main.DataGridView2.Rows.Count)
        Assert.Equal(3.0, Load.CrossData(2, 10))
    End Sub

    <Fact>
    Public Sub CrossSections_RefuseLineWithTooManyColumns()
        Dim Main As MainForm = StartMain()
        ' The item is enabled by hand so the cross-section load can be tried without a profile.
        Main.CrossSectionToolStripMenuItem.Enabled = True

        ' The added line has twelve values, one more than the eleven columns.
        Pick(DataFile(CrossText & "1200,2,1,1.5,3.5,-2,-2,3.5,1.5,1,2,9" & vbCrLf), AddressOf Main.CrossSectionToolStripMenuItem.PerformClick,
             AddressOf PressNoted)

        Assert.Equal({"Data File"}, Captions)
        Assert.False(Load.CrossSectionsLoadState)
        ' Analyze stays disabled because the cross sections did not load.
        Assert.False(Main.AnalyzeToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub RowHeaderClick_ShowsAndDrawsThatStation()
        Dim Main As MainForm = LoadData()

        ' Row header 1 is the second section, 1060.
        ClickRowHeader(Main.DataGridView2, 1)

        Assert.Equal(1, Draw.SelectedCrossStation)
        Assert.Equal("Station: 1060", Main.Label2.Text)
        ' The section is drawn in PictureBox1 with the axis pen.
        Assert.NotEqual(0, CountColour(Shot(Main.PictureBox1), Draw.PenAxCrossSection.Color))
    End Sub

    <Fact>
    Public Sub ColorMenu_PutsChosenColourIntoPenAndRedraws()
        Dim Main As MainForm = LoadData()
        ClickRowHeader(Main.DataGridView2, 0)
        ' Pressing OK on the colour dialog accepts the colour set here.
        Main.ColorDialog1.Color = Color.FromArgb(255, 0, 255)

        Answer(AddressOf Main.ABToolStripMenuItem.PerformClick, AddressOf Press)

        ' The colours are compared as ARGB values because Color equality also compares how a
        ' colour was named.
        Assert.Equal(Color.FromArgb(255, 0, 255).ToArgb(), Draw.PenAxCrossSection.Color.ToArgb())
        Assert.NotEqual(0, CountColour(Shot(Main.PictureBox1), Color.FromArgb(255, 0, 255)))
    End Sub

    <Fact>
    Public Sub FileNew_ClearsDataAndMenus_AndExitCloses()
        Dim Main As MainForm = Analyse()

        Main.NewToolStripMenuItem.PerformClick()

        ' File > New sets the arrays back to an upper bound of 1 in the dimensions checked.
        Assert.Equal(1, Load.Long_stxyz.GetUpperBound(0))
        Assert.Equal(1, Load.CrossData.GetUpperBound(1))
        Assert.False(Load.LongProfileLoadState Or Load.CrossSectionsLoadState)
        ' Every menu that needs loaded data is disabled again.
        Assert.False(Main.CrossSectionToolStripMenuItem.Enabled Or Main.AnalyzeToolStripMenuItem.Enabled Or Main.DisplayToolStripMenuItem.Enabled Or
                     Main.ExportToolStripMenuItem.Enabled Or Main.ColorToolStripMenuItem.Enabled)

        Main.ExitToolStripMenuItem.PerformClick()
        ' Exit closes the main form, which disposes it.
        Assert.True(Main.IsDisposed)
    End Sub

End Class
