''' <summary>
''' Shows per-station results next to a cross-section drawing. On load it lays out the grid, picture
''' box, label and group box. It then builds fifteen columns and fills one row per station from the
''' shared Process_Result array. Clicking a row header stores that row in SelectedCrossStation and
''' calls Draw_Result_CrossSection. Each color menu item changes a shared pen, brush or background
''' field and calls the same routine, so the picture shows the new color at once. Grid row indexes
''' match Process_Result row indexes, which is how a clicked row finds its station.
''' </summary>
Public Class ResultForm
    '================================================================================================
    Private Sub ResultForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The grid's width and left edge (1210 and 60) are the reference for centering the
        ' controls above it, so changing either one also moves the picture box, label and group
        ' box.
        DataGridView1.Size = New Size(1210, 300)
        DataGridView1.Location = New Point(60, 480)
        ' Clearing first means the fifteen columns below are the only ones, so the fixed column
        ' indexes used later stay valid.
        DataGridView1.Columns.Clear()
        '-----------------------------------------------------------------------------------
        PictureBox1.Size = New Size(680, 350)
        ' Centers the picture box on the grid: 1210 / 2 + 60 - 680 / 2 = 325, so it spans 325 to
        ' 1005, and its midpoint 665 is also the grid's midpoint.
        PictureBox1.Location = New Point(DataGridView1.Width / 2 + 60 - PictureBox1.Width / 2, 100)
        ' The first terms reduce to the grid's center, 665, so the label is centered over the
        ' picture box at y 75.
        Label2.Location = New Point(DataGridView1.Width / 2 + 60 - PictureBox1.Width / 2 + PictureBox1.Width / 2 - Label2.Width / 2, 75)
        ' Lines the group box's left edge up with the picture box and puts its bottom edge at y
        ' 100, the picture box's top.
        GroupBox1.Location = New Point(DataGridView1.Width / 2 + 60 - PictureBox1.Width / 2, 100 - GroupBox1.Height)
        '-----------------------------------------------------------------------------------

        DataGridView1.Columns.Add("NO.", "NO.")
        DataGridView1.Columns.Add("Station", "Station")
        DataGridView1.Columns.Add("LH", "LH")
        DataGridView1.Columns.Add("LV", "LV")
        DataGridView1.Columns.Add("BL", "BL")
        DataGridView1.Columns.Add("AB", "AB")
        DataGridView1.Columns.Add("ALpercent", "AL%")
        DataGridView1.Columns.Add("ARpercent", "AR%")
        DataGridView1.Columns.Add("AC", "AC")
        DataGridView1.Columns.Add("CR", "CR")
        DataGridView1.Columns.Add("RV", "RV")
        DataGridView1.Columns.Add("RH", "RH")
        DataGridView1.Columns.Add("Ax", "Ax")
        DataGridView1.Columns.Add("Ay", "Ay")
        DataGridView1.Columns.Add("Az", "Az")

        '------------------------------------------------------------------------------------------
        DataGridView1.Columns(0).Width = 70
        DataGridView1.Columns(1).Width = 70
        DataGridView1.Columns(2).Width = 70
        DataGridView1.Columns(3).Width = 70
        DataGridView1.Columns(4).Width = 70
        DataGridView1.Columns(5).Width = 70
        DataGridView1.Columns(6).Width = 70
        DataGridView1.Columns(7).Width = 70
        DataGridView1.Columns(8).Width = 70
        DataGridView1.Columns(9).Width = 70
        DataGridView1.Columns(10).Width = 70
        DataGridView1.Columns(11).Width = 70
        ' Ax, Ay and Az get 100 pixels each and the rest 70, so the columns total 12 * 70 + 300 =
        ' 1140 pixels, less than the grid's 1210.
        DataGridView1.Columns(12).Width = 100
        DataGridView1.Columns(13).Width = 100
        DataGridView1.Columns(14).Width = 100
        '-----------------------------------------------------------------------------------------------
        DataGridView1.Rows.Add(Number_of_kilometraj_and_intervals)

        ' Row j shows station j, numbered from 1 in column 0.
        For j = 0 To Number_of_kilometraj_and_intervals - 1

            DataGridView1.Rows(j).Cells(0).Value = j + 1
            ' Grid columns 1 to 11 take Process_Result columns 0 to 10 in order.
            DataGridView1.Rows(j).Cells(1).Value = Process_Result(j, 0)
            DataGridView1.Rows(j).Cells(2).Value = Process_Result(j, 1)
            DataGridView1.Rows(j).Cells(3).Value = Process_Result(j, 2)
            DataGridView1.Rows(j).Cells(4).Value = Process_Result(j, 3)
            DataGridView1.Rows(j).Cells(5).Value = Process_Result(j, 4)
            DataGridView1.Rows(j).Cells(6).Value = Process_Result(j, 5)
            DataGridView1.Rows(j).Cells(7).Value = Process_Result(j, 6)
            DataGridView1.Rows(j).Cells(8).Value = Process_Result(j, 7)
            DataGridView1.Rows(j).Cells(9).Value = Process_Result(j, 8)
            DataGridView1.Rows(j).Cells(10).Value = Process_Result(j, 9)
            DataGridView1.Rows(j).Cells(11).Value = Process_Result(j, 10)
            ' From here the mapping passes over Process_Result column 11: grid columns 12 to 14
            ' show Process_Result columns 12 to 14.
            DataGridView1.Rows(j).Cells(12).Value = Process_Result(j, 12)
            DataGridView1.Rows(j).Cells(13).Value = Process_Result(j, 13)
            DataGridView1.Rows(j).Cells(14).Value = Process_Result(j, 14)

        Next

    End Sub
    '======================================================================================================================
    Private Sub DataGridView1_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.RowHeaderMouseClick

        ' The current row index is the same index the load loop used, so it addresses the matching
        ' row of Process_Result and is kept in the shared SelectedCrossStation.
        SelectedCrossStation = DataGridView1.CurrentRow.Index
        ' Column 0 of Process_Result is the station value also shown in the grid's Station column.
        Label2.Text = "Station: " & Process_Result(SelectedCrossStation, 0)
        Draw_Result_CrossSection()

    End Sub
    '======================================================================================================================
    Private Sub BackgroundToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackgroundToolStripMenuItem.Click
        ' Cancelling the dialog leaves colors and drawing unchanged; the same holds for every
        ' color menu below.
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            ' The color is kept in the shared field as well as applied to the picture box.
            BackgroundResultCrossSection = ColorDialog1.Color
            PictureBox1.BackColor = BackgroundResultCrossSection
            Draw_Result_CrossSection()
        End If
    End Sub
    ''' <summary>
    ''' Each pen handler sets the color of the existing shared pen in place rather than creating a
    ''' new pen, then redraws.
    ''' </summary>
    Private Sub ABToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ABToolStripMenuItem.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then

            PenAxResultCrossSection.Color = ColorDialog1.Color

            Draw_Result_CrossSection()
        End If
    End Sub
    Private Sub ACToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ACToolStripMenuItem.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then

            PenAx2ResultCrossSection.Color = ColorDialog1.Color

            Draw_Result_CrossSection()
        End If
    End Sub
    Private Sub BLCRToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BLCRToolStripMenuItem.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then

            PenPiadehroResultCrossSection.Color = ColorDialog1.Color

            Draw_Result_CrossSection()
        End If
    End Sub
    Private Sub SlopToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SlopToolStripMenuItem.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then

            PenShibResultCrossSection.Color = ColorDialog1.Color

            Draw_Result_CrossSection()
        End If
    End Sub
    Private Sub PointTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PointTextToolStripMenuItem.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then

            ' The old brush is disposed before the field gets a new SolidBrush so its resources
            ' are released; any other reference to the old brush becomes unusable.
            TextResultCrossSectionBrush.Dispose()
            TextResultCrossSectionBrush = New SolidBrush(ColorDialog1.Color)

            Draw_Result_CrossSection()
        End If
    End Sub
    Private Sub TextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TextToolStripMenuItem.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then

            ' Same replace-and-dispose pattern as the point text brush, applied to the second text
            ' brush.
            Text2ResultCrossSectionBrush.Dispose()
            Text2ResultCrossSectionBrush = New SolidBrush(ColorDialog1.Color)

            Draw_Result_CrossSection()
        End If
    End Sub
    Private Sub BAndCToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BAndCToolStripMenuItem.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then

            PenJadvalResultCrossSection.Color = ColorDialog1.Color

            Draw_Result_CrossSection()
        End If
    End Sub
    '======================================================================================================================
End Class
