''' <summary>
''' The main window for a road set-out program: it shows long-section points (station, X, Y, Z) in
''' one grid, cross-section parameters per station in a second grid, and draws the selected cross
''' section in a picture box. Shared state lives outside the form, in the arrays and load flags of
''' Road3D_Set_Out.Load and in Draw's pens, brushes, colors and selected station. Loading follows a
''' fixed order: a long-section load, gated by a license check, enables cross-section loading, and a
''' successful cross-section load enables the Analyze and Color menus. Color menu items change
''' Draw's settings and then redraw through Draw_CrossSection, while New returns everything to the
''' state set up by MainForm_Load.
''' </summary>
Public Class MainForm

    ''' <summary>
    ''' The grid row index is used directly as the first index into CrossData, so grid rows must
    ''' stay in the same order as CrossData rows. Column 0 of that row supplies the station text
    ''' shown in Label2 before the redraw.
    ''' </summary>
    Private Sub DataGridView2_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView2.RowHeaderMouseClick
        Draw.SelectedCrossStation = DataGridView2.CurrentRow.Index

        Label2.Text = "Station: " & Road3D_Set_Out.Load.CrossData(Draw.SelectedCrossStation, 0)

        Draw_CrossSection()

    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' This resets the form to its start-up state. Both grids are rebuilt with the same columns and
    ''' widths as MainForm_Load, so any change to the column layout has to be made in both places.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewToolStripMenuItem.Click

        DataGridView1.Columns.Clear()
        DataGridView1.Columns.Add("Station", "Station")
        DataGridView1.Columns.Add("X", "X")
        DataGridView1.Columns.Add("Y", "Y")
        DataGridView1.Columns.Add("Z", "Z")

        DataGridView1.Columns(0).Width = 100
        DataGridView1.Columns(1).Width = 125
        DataGridView1.Columns(2).Width = 125
        DataGridView1.Columns(3).Width = 110

        ' ReDim without Preserve discards all loaded long-section points; bounds (1, 1) leave a
        ' 2-by-2 array.
        ReDim Road3D_Set_Out.Load.Long_stxyz(1, 1)

        DataGridView2.Columns.Clear()
        DataGridView2.Columns.Add("Station", "Station")
        DataGridView2.Columns.Add("LH", "LH")
        DataGridView2.Columns.Add("LV", "LV")
        DataGridView2.Columns.Add("BL", "BL")
        DataGridView2.Columns.Add("AB", "AB")
        DataGridView2.Columns.Add("ALpercent", "AL%")
        DataGridView2.Columns.Add("ARpercent", "AR%")
        DataGridView2.Columns.Add("AC", "AC")
        DataGridView2.Columns.Add("CR", "CR")
        DataGridView2.Columns.Add("RV", "RV")
        DataGridView2.Columns.Add("RH", "RH")

        DataGridView2.Columns(0).Width = 100
        DataGridView2.Columns(1).Width = 110
        DataGridView2.Columns(2).Width = 110
        DataGridView2.Columns(3).Width = 110
        DataGridView2.Columns(4).Width = 110
        DataGridView2.Columns(5).Width = 110
        DataGridView2.Columns(6).Width = 110
        DataGridView2.Columns(7).Width = 110
        DataGridView2.Columns(8).Width = 110
        DataGridView2.Columns(9).Width = 110
        DataGridView2.Columns(10).Width = 110

        ReDim Road3D_Set_Out.Load.CrossData(1, 1)

        ' Refresh forces an immediate repaint of the picture box after the data behind it has been
        ' cleared.
        PictureBox1.Refresh()

        ' Of these menus, the load handlers below re-enable Cross Section, Analyze and Color once
        ' their data loads successfully.
        CoordinatesToolStripMenuItem.Enabled = False
        DisplayToolStripMenuItem.Enabled = False
        ExportToolStripMenuItem.Enabled = False
        AnalyzeToolStripMenuItem.Enabled = False
        CrossSectionToolStripMenuItem.Enabled = False
        ColorToolStripMenuItem.Enabled = False

        ' Clearing both flags makes the menu enabling in the load handlers start again from the
        ' long-section step.
        Road3D_Set_Out.Load.LongProfileLoadState = False
        Road3D_Set_Out.Load.CrossSectionsLoadState = False

    End Sub

    Private Sub RunToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RunToolStripMenuItem.Click
        IntervalForm.Show()

    End Sub

    ''' <summary>
    ''' The background color is applied before Show, and Draw_Plan runs after Show, when the form is
    ''' already visible.
    ''' </summary>
    Private Sub PlanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlanToolStripMenuItem.Click
        Plan.PictureBox1.BackColor = DrawPlan.BackgroundPlan
        Plan.Show()
        Call DrawPlan.Draw_Plan()
    End Sub

    Private Sub CrossSectionToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CrossSectionToolStripMenuItem1.Click
        ResultForm.PictureBox1.BackColor = Draw.BackgroundResultCrossSection
        ResultForm.Show()
    End Sub

    Private Sub CoordinatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CoordinatesToolStripMenuItem.Click
        Coordinates.Show()
    End Sub

    ''' <summary>
    ''' The layout is fixed in pixels: the long-section grid sits at the left, the picture box to
    ''' its right with the same top edge (y = 120), and the cross-section grid runs beneath both,
    ''' starting at y = 550.
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        DataGridView1.Size = New Size(530, 400)
        DataGridView1.Location = New Point(30, 120)

        DataGridView2.Size = New Size(1250, 200)
        DataGridView2.Location = New Point(30, 550)

        DataGridView1.Columns.Clear()
        DataGridView1.Columns.Add("Station", "Station")
        DataGridView1.Columns.Add("X", "X")
        DataGridView1.Columns.Add("Y", "Y")
        DataGridView1.Columns.Add("Z", "Z")

        DataGridView1.Columns(0).Width = 100
        DataGridView1.Columns(1).Width = 125
        DataGridView1.Columns(2).Width = 125
        DataGridView1.Columns(3).Width = 110


        DataGridView2.Columns.Clear()
        DataGridView2.Columns.Add("Station", "Station")
        DataGridView2.Columns.Add("LH", "LH")
        DataGridView2.Columns.Add("LV", "LV")
        DataGridView2.Columns.Add("BL", "BL")
        DataGridView2.Columns.Add("AB", "AB")
        DataGridView2.Columns.Add("ALpercent", "AL%")
        DataGridView2.Columns.Add("ARpercent", "AR%")
        DataGridView2.Columns.Add("AC", "AC")
        DataGridView2.Columns.Add("CR", "CR")
        DataGridView2.Columns.Add("RV", "RV")
        DataGridView2.Columns.Add("RH", "RH")

        DataGridView2.Columns(0).Width = 100
        DataGridView2.Columns(1).Width = 110
        DataGridView2.Columns(2).Width = 110
        DataGridView2.Columns(3).Width = 110
        DataGridView2.Columns(4).Width = 110
        DataGridView2.Columns(5).Width = 110
        DataGridView2.Columns(6).Width = 110
        DataGridView2.Columns(7).Width = 110
        DataGridView2.Columns(8).Width = 110
        DataGridView2.Columns(9).Width = 110
        DataGridView2.Columns(10).Width = 110


        PictureBox1.Size = New Size(680, 400)
        PictureBox1.Location = New Point(600, 120)

        ' 940 is 600 + 680 / 2, the horizontal middle of the picture box, so the label is centred
        ' over it; for example, a 120-pixel-wide label lands at x = 880.
        Label2.Location = New Point(CInt(940 - Label2.Width / 2), 75)
        ' Subtracting the group box's own height puts its bottom edge exactly on the picture box's
        ' top edge at y = 120.
        GroupBox1.Location = New Point(600, 120 - GroupBox1.Height)

        CoordinatesToolStripMenuItem.Enabled = False
        DisplayToolStripMenuItem.Enabled = False
        ExportToolStripMenuItem.Enabled = False
        AnalyzeToolStripMenuItem.Enabled = False
        CrossSectionToolStripMenuItem.Enabled = False
        ColorToolStripMenuItem.Enabled = False

        ' The background comes from Draw's shared setting, which the Background color menu also
        ' updates.
        PictureBox1.BackColor = Draw.BackgroundCrossSection

        Road3D_Set_Out.Load.LongProfileLoadState = False
        Road3D_Set_Out.Load.CrossSectionsLoadState = False

    End Sub

    ''' <summary>
    ''' Loading the long section is gated by a license check. The license module first computes a
    ''' request code and the expected license code, and then the first line of the license file is
    ''' compared with that expected code.
    ''' </summary>
    Private Sub LongSectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LongSectionToolStripMenuItem.Click

        Call GarroNiaRoad3dRequestLicense.GetRequestCode_GarroNiaRoad3D()
        Call GarroNiaRoad3dRequestLicense.Produce_License_Code_for_GarroNiaRoad3D()

        ' The directory must exist before the FileStream below; OpenOrCreate creates a missing
        ' file but not a missing folder.
        If My.Computer.FileSystem.DirectoryExists("c:\HSPrograms") = False Then
            My.Computer.FileSystem.CreateDirectory("c:\HSPrograms")
        End If

        Dim LicencePath As String = "C:\HSPrograms\HSCaspianRoad3D.txt"
        ' If the file is missing, OpenOrCreate creates it empty, so the read below finds no line
        ' and the license window is shown.
        Dim LicenceFileStream As New System.IO.FileStream(LicencePath, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        Dim LicenceStreamReader As New System.IO.StreamReader(LicenceFileStream)
        Dim LicenceTextLine As String = LicenceStreamReader.ReadLine()
        ' Closing the reader also closes the FileStream it wraps, which releases the file.
        LicenceStreamReader.Close()

        ' Cross-section loading is enabled only if load_longsection leaves LongProfileLoadState
        ' True, so a failed load keeps it disabled.
        If LicenceTextLine = GarroNiaRoad3dRequestLicense.LicenseCode_GarroNiaRoad3D Then
            Call Road3D_Set_Out.Load.load_longsection()
            If Road3D_Set_Out.Load.LongProfileLoadState Then CrossSectionToolStripMenuItem.Enabled = True
        Else
            ' The label is cleared before Show and filled afterwards, and the text box receives
            ' the request code for the user to copy and submit.
            LicenseWindow.Label1.Text = ""
            LicenseWindow.Show()
            LicenseWindow.Label1.Text = vbLf & "You don't have correct Licence Code in C:\HSPrograms\HSCaspianRoad3D.txt" & vbLf & vbLf & "Please submit Request Code to www.Zendania.com for getting Licence Code"
            LicenseWindow.TextBox1.Text = GarroNiaRoad3dRequestLicense.RequestCode_GarroNiaRoad3D
        End If

    End Sub

    ''' <summary>
    ''' The Analyze and Color menus depend on cross-section data and become available only when
    ''' load_CrossSection sets CrossSectionsLoadState.
    ''' </summary>
    Private Sub CrossSectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CrossSectionToolStripMenuItem.Click

        Call Road3D_Set_Out.Load.load_CrossSection()
        If Road3D_Set_Out.Load.CrossSectionsLoadState Then
            AnalyzeToolStripMenuItem.Enabled = True
            ColorToolStripMenuItem.Enabled = True
        End If

    End Sub

    Private Sub ExportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToolStripMenuItem.Click
        ' ShowDialog is modal, so the main form waits until this dialog closes.
        DeltaZ.ShowDialog()
    End Sub

    Private Sub ProfileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProfileToolStripMenuItem.Click

        ProfileForm.PictureBox1.BackColor = DrawProfile.BackgroundProfile

        ProfileForm.Show()
        Call DrawProfile.DrawLongProfile()

    End Sub

    Private Sub AboutToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem1.Click
        AboutBox1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Every color handler below follows the same pattern: the change is applied only when the
    ''' dialog returns OK, it is stored in Draw so that later drawing uses it, and then the cross
    ''' section is redrawn.
    ''' </summary>
    Private Sub BackgroundToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackgroundToolStripMenuItem.Click

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Draw.BackgroundCrossSection = ColorDialog1.Color
            ' The picture box's BackColor is set here as well as in Draw, so the new background
            ' shows at once.
            PictureBox1.BackColor = Draw.BackgroundCrossSection
            Draw_CrossSection()

        End If

    End Sub

    Private Sub ABToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ABToolStripMenuItem.Click

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The shared pen's color is changed in place, so any other drawing that uses
            ' Draw.PenAxCrossSection picks up the new color too.
            Draw.PenAxCrossSection.Color = ColorDialog1.Color
            Draw_CrossSection()
        End If

    End Sub

    Private Sub ACToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ACToolStripMenuItem.Click

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Draw.PenAx2CrossSection.Color = ColorDialog1.Color
            Draw_CrossSection()
        End If

    End Sub

    Private Sub BLAndCRToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BLAndCRToolStripMenuItem.Click

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Draw.PenPiadehroCrossSection.Color = ColorDialog1.Color
            Draw_CrossSection()
        End If

    End Sub

    Private Sub SlopToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SlopToolStripMenuItem.Click

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Draw.PenShibCrossSection.Color = ColorDialog1.Color
            Draw_CrossSection()
        End If

    End Sub

    Private Sub PointTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PointTextToolStripMenuItem.Click

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The old brush is disposed before its reference is replaced, which releases its GDI
            ' resource; a new SolidBrush then carries the chosen color.
            Draw.TextCrossSectionBrush.Dispose()
            Draw.TextCrossSectionBrush = New SolidBrush(ColorDialog1.Color)
            Draw_CrossSection()
        End If

    End Sub

    Private Sub TextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TextToolStripMenuItem.Click

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The same replace-and-dispose step as for the point-text brush, applied to the second
            ' text brush.
            Draw.Text2CrossSectionBrush.Dispose()
            Draw.Text2CrossSectionBrush = New SolidBrush(ColorDialog1.Color)
            Draw_CrossSection()
        End If

    End Sub

    Private Sub BAndCToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BAndCToolStripMenuItem.Click

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' As with the other pen handlers, only the color of the existing pen changes, and its
            ' width and style are kept.
            Draw.PenJadvalCrossSection.Color = ColorDialog1.Color
            Draw_CrossSection()
        End If

    End Sub

End Class
