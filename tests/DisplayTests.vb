''' <summary>
''' Display > Plan, Profile and Cross Sections after Analyze > Run.
''' </summary>
Public Class DisplayTests
    Inherits UiTest

    ' Opens a display at the top left, where the test screen shows all of it, and lets its first
    ' paint pass.
    Private Shared Function Open(Of T As Form)(item As ToolStripMenuItem) As T
        item.PerformClick()
        Dim Display As T = Instance(Of T)()
        Display.Location = Point.Empty
        Application.DoEvents()
        Return Display
    End Function

    Private Shared Function Pixels(image As Bitmap) As Integer()
        Return (From x In Enumerable.Range(0, image.Width) From y In Enumerable.Range(0, image.Height) Select image.GetPixel(x, y).ToArgb()).ToArray()
    End Function

    <Fact>
    Public Sub PlanAndProfile_OpenAndDrawTheRoad()
        Dim Main As MainForm = Analyse()

        Dim PlanView As Plan = Open(Of Plan)(Main.PlanToolStripMenuItem)
        PlanView.CheckBox1.Checked = True
        Dim ProfileView As ProfileForm = Open(Of ProfileForm)(Main.ProfileToolStripMenuItem)
        ProfileView.CheckBox1.Checked = True

        Assert.NotEqual(0, CountColour(Shot(PlanView.PictureBox1), DrawPlan.PenAxPlan.Color))
        Assert.NotEqual(0, CountColour(Shot(PlanView.PictureBox1), DrawPlan.PenRightPlan.Color))
        Assert.NotEqual(0, CountColour(Shot(ProfileView.PictureBox1), DrawProfile.PenRightProfile.Color))
    End Sub

    Private Shared Function FirstDrawn(image As Bitmap, row As Integer, background As Color) As Integer
        Return Enumerable.Range(0, image.Width).First(Function(x) image.GetPixel(x, row).ToArgb() <> background.ToArgb())
    End Function

    ''' <summary>
    ''' The wheel up, a drag by (30, -10), the wheel down; state gives the view's zoom, pan X and pan Y.
    ''' </summary>
    Private Shared Sub WheelAndDrag(view As Form, box As PictureBox, state As Func(Of Single()))
        Dim Start As Single() = state()
        Dim Before As Integer() = Pixels(Shot(box))

        Raise(view, "OnMouseWheel", Mouse(MouseButtons.None, 0, 0, 120))
        Assert.Equal({CSng(Start(0) * 1.25), Start(1), Start(2)}, state())
        Dim Zoomed As Bitmap = Shot(box)
        Assert.NotEqual(Before, Pixels(Zoomed))

        Raise(box, "OnMouseDown", Mouse(MouseButtons.Left, 100, 100))
        Raise(box, "OnMouseUp", Mouse(MouseButtons.Left, 130, 90))
        Assert.Equal({CSng(Start(0) * 1.25), Start(1) + 30, Start(2) - 10}, state())
        ' The drawing moves as far as the mouse: what began at x on the middle row now begins on
        ' the row 10 px higher, 30 px to the right.
        Dim Row As Integer = box.Height \ 2
        Assert.Equal(FirstDrawn(Zoomed, Row, box.BackColor) + 30, FirstDrawn(Shot(box), Row - 10, box.BackColor))

        Raise(view, "OnMouseWheel", Mouse(MouseButtons.None, 0, 0, -120))
        Assert.Equal(Start(0), state()(0))
    End Sub

    <Fact>
    Public Sub Plan_WheelZoomsAndDragPansAndRedraws()
        Dim PlanView As Plan = Open(Of Plan)(Analyse().PlanToolStripMenuItem)
        PlanView.CheckBox1.Checked = True

        WheelAndDrag(PlanView, PlanView.PictureBox1, Function() {DrawPlan.zoom, DrawPlan.PanX, DrawPlan.PanY})
    End Sub

    <Fact>
    Public Sub Profile_WheelZoomsAndDragPansAndRedraws()
        Dim ProfileView As ProfileForm = Open(Of ProfileForm)(Analyse().ProfileToolStripMenuItem)
        ProfileView.CheckBox3.Checked = True

        WheelAndDrag(ProfileView, ProfileView.PictureBox1, Function() {DrawProfile.zoomProfile, DrawProfile.PanXProfile, DrawProfile.PanYProfile})
    End Sub

    Private Shared Function RowsWith(image As Bitmap, colour As Color) As Integer()
        Return Enumerable.Range(0, image.Height).Where(Function(y) Enumerable.Range(0, image.Width).Any(Function(x) image.GetPixel(x, y).ToArgb() = colour.ToArgb())).ToArray()
    End Function

    <Fact>
    Public Sub Profile_FitsEveryLevelAboutTheMiddle()
        ' Highest on the axis at 1050; lowest on the right edge at 1100, whose cross slope is -10 %.
        Dim Main As MainForm = LoadData("1000,500,1000,101" & vbCrLf & "1050,500,1050,103" & vbCrLf & "1100,500,1100,100" & vbCrLf,
                                        "1000,2,1,1.5,3.5,-2,-10,3.5,1.5,1,2" & vbCrLf & "1100,2,1,1.5,3.5,-2,-10,3.5,1.5,1,2" & vbCrLf)
        RunAnalysis("50")
        Dim ProfileView As ProfileForm = Open(Of ProfileForm)(Main.ProfileToolStripMenuItem)
        ProfileView.CheckBox1.Checked = True

        ' The top of the axis lies as far above the middle of the box (moved by the pan) as the
        ' bottom of the right edge lies below it.
        Dim Image As Bitmap = Shot(ProfileView.PictureBox1)
        Dim Sum As Integer = RowsWith(Image, DrawProfile.PenAxProfile.Color).First() + RowsWith(Image, DrawProfile.PenRightProfile.Color).Last()
        Assert.InRange(Sum - 2 * DrawProfile.PanYProfile, Image.Height - 2, Image.Height + 2)
    End Sub

    <Fact>
    Public Sub CrossSections_ListEveryStationAndDrawTheOneClicked()
        Dim Results As ResultForm = Open(Of ResultForm)(Analyse().CrossSectionToolStripMenuItem1)
        Results.Size = New Size(1300, 850)
        Application.DoEvents()

        ClickRowHeader(Results.DataGridView1, 4)

        Assert.Equal(8, Results.DataGridView1.Rows.Count)
        Assert.Equal(1075.0, Results.DataGridView1.Rows(6).Cells(1).Value)
        Assert.Equal("Station: 1060", Results.Label2.Text)
        Assert.NotEqual(0, CountColour(Shot(Results.PictureBox1), Draw.PenAxResultCrossSection.Color))
    End Sub

End Class
